''' <summary>The grid-based rules of modGeneral that the pages rest on, and printing a page.</summary>
Public Class GridTests
    <Fact>
    Public Sub YearNumberingRunsBackFromFifteenYearsBefore()
        Dim cells As String = Nothing
        UI.Run(Sub()
                   Dim grid As New AxFPSpread.AxvaSpread
                   grid.SetText(3, 6, "old")
                   modGeneral.gYear = 2015
                   ' With gYear 2015, rows 2 to 6 of column 3 count back from 2015 - 15 = 2000.
                   ' The first row reads ">=2000", each next row one year less, and the last
                   ' "<=1996". The "old" text in row 6 is overwritten.
                   modGeneral.SetYearNumbering(grid, 2, 6, 3)
                   cells = String.Join(",", Enumerable.Range(2, 5).Select(Function(r) Survey.Cell(grid, 3, r)))
               End Sub)
        Assert.Equal(">=2000,1999,1998,1997,<=1996", cells)
    End Sub

    <Fact>
    Public Sub TotalsOfTable317AreColouredLimeWhenTheyMatchAndRedWhenNot()
        Survey.CampusSite()
        Survey.Execute("insert into tbl_StudentRegistration values (700000001, 700000003, 1, 1, 1, 2015, 4), (700000001, 700000003, 2, 1, 1, 2015, 3), (700000001, 700000003, 13, 1, 2, 2015, 5)")
        Dim matched, mismatched, lettered As Boolean
        Dim colours As New List(Of Color)
        UI.Run(Sub()
                   Dim grid As New AxFPSpread.AxvaSpread
                   ' The totals in row 33 are 7 in column 2 and 5 in column 9. These equal the
                   ' first two inserted quantities added (4 + 3) and the third (5).
                   grid.SetText(2, 33, 7)
                   grid.SetText(9, 33, 5)
                   matched = modGeneral.DoTotalsMatch("3.17", , grid)
                   ' Row and Col pick the cell whose BackColor is read.
                   grid.Row = 33 : grid.Col = 2 : colours.Add(grid.BackColor)
                   grid.SetText(9, 33, 6)
                   mismatched = modGeneral.DoTotalsMatch("3.17", , grid)
                   ' Only the mismatched column 9 turns red; column 2 stays lime, so each total is
                   ' coloured on its own.
                   grid.Col = 9 : colours.Add(grid.BackColor)
                   grid.Col = 2 : colours.Add(grid.BackColor)
                   ' A letter in a total of table 3.4 counts as nothing.
                   Dim letters As New AxFPSpread.AxvaSpread
                   letters.SetText(3, 34, "x")
                   lettered = modGeneral.DoTotalsMatch("3.4", , letters)
               End Sub)
        Assert.False(lettered)
        Assert.True(matched)
        Assert.False(mismatched)
        Assert.Equal(New Color() {Color.Lime, Color.Red, Color.Lime}, colours.ToArray())
    End Sub

    <Fact>
    Public Sub TypingInAPageMarksItUnsavedAndLeavingAsksFirst()
        Survey.CampusSite()
        UI.Run(Sub()
                   Forms.frmPage14.Show()
                   ' Typing one value is enough to turn Save yellow.
                   Survey.Type(Forms.frmPage14.gridPage9_1, 2, 6, 3)
                   Assert.Equal(Color.Yellow, Forms.frmPage14.cmdSave.BackColor)
                   UI.Answer = DialogResult.No
                   ' Answering No to the not-saved prompt makes CheckSaveButton return False and
                   ' leaves the page open.
                   Assert.False(modGeneral.CheckSaveButton(Forms.frmPage14.cmdSave, Forms.frmPage14))
                   Assert.True(Forms.frmPage14.Visible)
               End Sub)
        Assert.Contains("Data has NOT been Saved: You have NOT saved your data. Are you sure you want to continue without saving?", UI.Messages)
    End Sub

    <Fact>
    Public Sub PrintPagePrintsTheGridWithItsCampusHeading()
        Survey.CampusSite()
        Dim before = Printouts.Existing()
        Dim hidden As Boolean
        UI.Run(Sub()
                   Forms.frmPage14.Show()
                   ' Text in column 12 and text in row 58 both reach the PDF, along with the
                   ' campus number in its heading.
                   Survey.Type(Forms.frmPage14.gridPage9_1, 12, 5, "FarRight")
                   Survey.Type(Forms.frmPage14.gridPage9_1, 1, 58, "LowRow")
                   Forms.frmPage14.cmdPrintPage.PerformClick()
                   Forms.frmPage14.gridPage9_1.Row = 1
                   hidden = Forms.frmPage14.gridPage9_1.RowHidden
               End Sub)
        Dim printed = Printouts.NewOnes(before, 1)
        Assert.Single(printed)
        Assert.Contains("Campus EMIS NUMBER: 700000003", printed(0))
        Assert.Contains("FarRight", printed(0))
        Assert.Contains("LowRow", printed(0))
        Assert.True(hidden)
    End Sub
End Class
