''' <summary>Each student page keeps a typed count through Save and shows it again when reopened.</summary>
Public Class StudentPagesTests
    ''' <summary>
    ''' Each case gives the menu button, the page it opens, the grid, the column and row typed into,
    ''' and the table whose Quantity sum is checked; three pages share
    ''' tbl_StudentPopulationGroupNCV.
    ''' </summary>
    <Theory>
    <InlineData("cmdLearner6", "frmPage3", "gridenrolment", 4, 5, "tbl_StudentRegistration")>
    <InlineData("cmdLearner3", "frmStudentTotal", "gridEnrolment", 3, 6, "tbl_StudentEnrolment")>
    <InlineData("cmdLearner9", "frmPage5", "gridFTE", 3, 15, "tbl_StudentFTE")>
    <InlineData("cmdLearner12", "frmPage6_1", "gridPage6_2", 3, 6, "tbl_StudentPopulationGroup191")>
    <InlineData("cmdLearner1", "frmPage8", "gridNCV", 3, 6, "tbl_StudentPopulationGroupNCV")>
    <InlineData("cmdLearner4", "frmPage9", "gridNCV", 3, 6, "tbl_StudentPopulationGroupNCV")>
    <InlineData("cmdLearner7", "frmPage9_1", "gridPage8_2", 3, 6, "tbl_StudentPopulationGroupNCV")>
    <InlineData("cmdLearner10", "frmOtherProgrammes", "gridNSC", 3, 5, "tbl_StudentPopulationGroupNSC")>
    <InlineData("cmdLearner5", "frmPage9_10", "gridPage9_1", 2, 5, "tbl_StudentAgeLevel2")>
    <InlineData("cmdLearner8", "frmPage9_10_1", "gridPage9_1", 2, 6, "tbl_StudentAgeEnrolment")>
    <InlineData("cmdLearner2", "frmPage12_2", "gridPage12_1", 3, 6, "tbl_StudentPopulationGroupOcc")>
    <InlineData("cmdLearner11", "frmPage14", "gridPage9_1", 2, 6, "tbl_SNEStudentEnrolment")>
    Public Sub ATypedCountIsSavedAndShownAgain(ByVal button As String, ByVal page As String, ByVal grid As String, ByVal col As Integer, ByVal row As Integer, ByVal table As String)
        Survey.CampusSite()
        Dim shown As String = Nothing
        Dim stored, kept As Object
        Dim refused As Color
        stored = Nothing : kept = Nothing
        UI.Run(Sub()
                   Forms.frmMainMenu.EditMode = "Edit"
                   Forms.frmMainMenu.Show()
                   ' The button and page are found by the names in the case, and the page must be
                   ' visible once the button is clicked.
                   CType(Member(Forms.frmMainMenu, button), Button).PerformClick()
                   Dim form = CType(Member(Forms, page), Form)
                   Assert.True(form.Visible)
                   ' A letter typed in a count is no number and is not stored.
                   Survey.Type(Member(form, grid), col, row, "x")
                   CType(Member(form, "cmdSave"), Button).PerformClick()
                   ' The 'x' is dropped without an error message.
                   Assert.DoesNotContain(UI.Messages, Function(m) m.StartsWith("Error"))
                   Survey.Type(Member(form, grid), col, row, 7)
                   ' After 7 is typed the page is unsaved, so answering No to the prompt on Next
                   ' keeps it open.
                   UI.Answer = DialogResult.No
                   CType(Member(form, "cmdNext"), Button).PerformClick()
                   Assert.True(form.Visible)
                   UI.Answer = DialogResult.Yes
                   ' With Yes set the 7 is saved, and Menu leaves the main menu as the only form
                   ' shown.
                   CType(Member(form, "cmdSave"), Button).PerformClick()
                   CType(Member(form, "cmdMenu"), Button).PerformClick()
                   Assert.Equal(New String() {"frmMainMenu"}, Survey.Shown())
                   CType(Member(Forms.frmMainMenu, button), Button).PerformClick()
                   form = CType(Member(Forms, page), Form)
                   ' Reopened, the cell shows 7 and the table's Quantity sum is 7, so the earlier
                   ' 'x' stored nothing.
                   shown = Survey.Cell(Member(form, grid), col, row)
                   stored = Survey.Scalar("select sum(Quantity) from " & table)
                   ' A save that the database refuses leaves the page marked unsaved.
                   Survey.RefuseInserts(table)
                   Survey.Type(Member(form, grid), col, row, 8)
                   CType(Member(form, "cmdSave"), Button).PerformClick()
                   refused = CType(Member(form, "cmdSave"), Button).BackColor
                   ' kept is read after the refused save, to check what stays stored.
                   kept = Survey.Scalar("select sum(Quantity) from " & table)
               End Sub)
        Assert.Equal("7", Convert.ToString(stored))
        Assert.Equal("7", shown)
        Assert.Equal(Color.Yellow, refused)
        ' These pages save in one transaction, so what was stored stays.
        If {"frmPage9_10", "frmPage9_10_1", "frmPage14"}.Contains(page) Then Assert.Equal("7", Convert.ToString(kept))
    End Sub
End Class

''' <summary>
''' Tests of rules on single student pages: closing, boarders, matching age totals, qualification
''' lines and foreign students.
''' </summary>
Public Class StudentPageRulesTests
    <Fact>
    Public Sub ClosingPage310EndsTheProgram()
        Survey.CampusSite()
        Dim open As Integer = -1
        UI.Run(Sub()
                   Forms.frmMainMenu.EditMode = "Edit"
                   Forms.frmMainMenu.Show()
                   ' cmdLearner7 opens frmPage9_1, the page closed below.
                   Forms.frmMainMenu.cmdLearner7.PerformClick()
                   ' Set, as the program's moves between screens leave it.
                   modGeneral.closingFlag = True
                   Forms.frmPage9_1.Close()
                   ' With closingFlag set, closing this page leaves no open forms at all.
                   open = Windows.Forms.Application.OpenForms.Count
               End Sub)
        Assert.Equal(0, open)
    End Sub

    <Fact>
    Public Sub BoardersAreKeptByProvinceAndCountryThroughReopeningAndASecondSave()
        Survey.CampusSite()
        Dim shown As String = Nothing
        UI.Run(Sub()
                   Forms.frmMainMenu.EditMode = "Edit"
                   Forms.frmMainMenu.Show()
                   Forms.frmMainMenu.cmdLearner14.PerformClick()
                   Dim grid = Forms.frmPage13.gridPage13_1
                   Survey.Type(grid, 5, 5, 7)
                   Survey.Type(grid, 1, 15, "Lesotho")
                   Survey.Type(grid, 5, 15, 3)
                   Forms.frmPage13.cmdSave.PerformClick()
                   Forms.frmPage13.cmdMenu.PerformClick()
                   Forms.frmMainMenu.cmdLearner14.PerformClick()
                   grid = Forms.frmPage13.gridPage13_1
                   shown = String.Join("|", Enumerable.Range(5, 11).Select(Function(r) Survey.Cell(grid, 1, r) & ":" & Survey.Cell(grid, 5, r)))
                   ' A second save of the unchanged page is followed by Previous, which leaves
                   ' frmPage14 as the only form shown.
                   Forms.frmPage13.cmdSave.PerformClick()
                   Forms.frmPage13.cmdPrevious.PerformClick()
                   Assert.Equal(New String() {"frmPage14"}, Survey.Shown())
                   ' Closing the page shown still ends the program.
                   Assert.True(modGeneral.closingFlag)
               End Sub)
        Assert.Equal("Eastern Cape:7|Free State:|Gauteng:|KwaZulu Natal:|Limpopo:|Mpumalanga:|Northern Cape:|North West:|Western Cape:|:|Lesotho:3", shown)
        ' Eastern Cape is stored as ProvinceCD 2 with an empty country and Lesotho as ProvinceCD
        ' 10; there are just two rows, so the second save did not repeat them.
        Assert.Equal("2::7,10:Lesotho:3", String.Join(",", Survey.Query("select ProvinceCD, Country, MaleEnrolment from tbl_StudentBoarders order by 1").Rows.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray))))
    End Sub

    <Fact>
    Public Sub AgeTotalsThatDoNotMatchTable317AreRefusedAndColouredRed()
        Survey.CampusSite()
        ' A registration Quantity of 7 is the total the age lines must match.
        Survey.Execute("insert into tbl_StudentRegistration values (700000001, 700000003, 1, 1, 1, 2015, 7)")
        UI.Run(Sub()
                   Forms.frmMainMenu.EditMode = "Edit"
                   Forms.frmMainMenu.Show()
                   Forms.frmMainMenu.cmdLearner8.PerformClick()
                   Dim page = Forms.frmPage9_10_1
                   ' Setting Row 33 and Col 2 selects the total cell, whose colour BackColor then
                   ' gives; it is red before any age is typed.
                   page.gridPage9_1.Row = 33 : page.gridPage9_1.Col = 2
                   Assert.Equal(Color.Red, page.gridPage9_1.BackColor)
                   Survey.Type(page.gridPage9_1, 2, 10, 7)
                   page.cmdSave.PerformClick()
                   page.cmdNext.PerformClick()
                   Assert.Equal(New String() {"frmPage9_10_1"}, Survey.Shown())
                   Assert.Equal(0L, Survey.Scalar("select count(*) from tbl_StudentAgeEnrolment"))
                   Survey.Type(page.gridPage9_1, 2, 33, 7)
                   page.cmdSave.PerformClick()
                   Assert.Equal(Color.Lime, page.gridPage9_1.BackColor)
                   page.cmdNext.PerformClick()
                   Assert.Equal(New String() {"frmPage14"}, Survey.Shown())
               End Sub)
        ' Only the first Next warned; the save calls gave no message.
        Assert.Equal(New String() {"WARNING: THE TOTALS NEED TO MATCH BEFORE YOU CAN PROCEED TO THE NEXT FORM."}, UI.Messages.ToArray())
        Assert.Equal(7L, Survey.Scalar("select Quantity from tbl_StudentAgeEnrolment"))
    End Sub

    <Fact>
    Public Sub QualificationsAreAddedRemovedAndSavedAndTheNextPagesStillOpen()
        Survey.CampusSite()
        ' Listed first, and left out of the list.
        Survey.Execute("insert into lst_OccupationalQualification values (0, 6, 'Qualification without an ID', 'Level 1')")
        Dim lines As String = Nothing
        UI.Run(Sub()
                   Forms.frmMainMenu.EditMode = "Edit"
                   Forms.frmMainMenu.Show()
                   Forms.frmMainMenu.cmdLearner13.PerformClick()
                   Dim page = Forms.frmPage12_1
                   ' Three qualifications are added as lines, in the order of indexes 1, 2 and 0.
                   For Each index In New Integer() {1, 2, 0}
                       page.cboSelect.SelectedIndex = index
                       page.cmdOK.PerformClick()
                   Next
                   ' A line added here can be removed before it is saved; a letter is no line.
                   page.txtRow.Text = "x"
                   page.cmdRemove.PerformClick()
                   page.txtRow.Text = "3"
                   page.cmdRemove.PerformClick()
                   Survey.Type(page.gridPage12_2, 6, 13, 9)
                   Survey.Type(page.gridPage12_2, 6, 14, 4)
                   page.cmdSave.PerformClick()
                   page.cmdMenu.PerformClick()
                   Forms.frmMainMenu.cmdLearner13.PerformClick()
                   page = Forms.frmPage12_1
                   page.txtRow.Text = "1"
                   page.cmdRemove.PerformClick()
                   page.cmdSave.PerformClick()
                   page.cmdMenu.PerformClick()
                   Forms.frmMainMenu.cmdLearner13.PerformClick()
                   lines = String.Join("|", Enumerable.Range(13, 2).Select(Function(r) Survey.Cell(Forms.frmPage12_1.gridPage12_2, 2, r) & "," & Survey.Cell(Forms.frmPage12_1.gridPage12_2, 6, r)))
                   Forms.frmPage12_1.cmdMenu.PerformClick()
                   Forms.frmMainMenu.cmdLearner11.PerformClick()
                   ' cmdDisabilities opens frmDisabilities as a dialog, which the last message
                   ' records, so the later pages still open.
                   Forms.frmPage14.cmdDisabilities.PerformClick()
               End Sub)
        Assert.Equal("4567,4|,", lines)
        Assert.Equal(New String() {"User Message: Please enter only valid row numbers.", "User Message: You have entered an invalid row number", "Dialog: frmDisabilities"}, UI.Messages.ToArray())
    End Sub

    <Fact>
    Public Sub ForeignStudentsAreSavedByCountryAndTotalledAgainstEnrolment()
        Survey.CampusSite()
        ' Enrolment totals 5 (3 and 2), the figure the foreign-student total is compared with.
        Survey.Execute("insert into tbl_StudentEnrolment values (700000001, 700000003, 1, 1, 2015, 1, 3), (700000001, 700000003, 1, 1, 2015, 2, 2)")
        ' Last year's count, and countries whose names hold a listed name.
        Survey.Execute("insert into tbl_AnnexureA values (700000001, 700000003, 1, 2014, 9)")
        Survey.Execute("insert into lst_Nationality values (3, 'Portuguese Angola'), (190, 'Nyasaland Malawi'), (130, 'Zimbabwe Rhodesia')")
        Dim shown As String = Nothing
        Dim total As Color
        UI.Run(Sub()
                   Forms.frmMainMenu.EditMode = "Edit"
                   Forms.frmMainMenu.Show()
                   Forms.frmMainMenu.cmdLearner15.PerformClick()
                   Dim first = Forms.frmAnnexure2
                   ' Last year's 9 is not shown: this year's cell starts empty.
                   Assert.Equal("", Survey.Cell(first.gridQual, 2, 6))
                   Survey.Type(first.gridQual, 2, 6, 2)
                   first.cmdSave.PerformClick()
                   first.cmdNext.PerformClick()
                   Survey.Type(Forms.frmAnnexure3.gridQual, 2, 7, 4)
                   Forms.frmAnnexure3.cmdSave.PerformClick()
                   ' Saving twice still leaves one row for Nationality 62.
                   Forms.frmAnnexure3.cmdSave.PerformClick()
                   Forms.frmAnnexure3.cmdNext.PerformClick()
                   Dim last = Forms.frmAnnexure4
                   Survey.Type(last.gridQual, 2, 7, 1)
                   Survey.Type(last.gridQual, 5, 32, 3)
                   last.cmdSave.PerformClick()
                   ' 2 + 4 + 1 + 3 = 10 students against an enrolment of 5, so the total cell at
                   ' row 38, column 5 is red.
                   last.gridQual.Row = 38 : last.gridQual.Col = 5
                   total = last.gridQual.BackColor
                   last.cmdMenu.PerformClick()
                   Forms.frmMainMenu.cmdLearner15.PerformClick()
                   shown = Survey.Cell(Forms.frmAnnexure2.gridQual, 1, 6) & ":" & Survey.Cell(Forms.frmAnnexure2.gridQual, 2, 6)
                   Forms.frmAnnexure2.cmdSave.PerformClick()
               End Sub)
        Assert.Equal("1:2,62:4,122:1,179:3", String.Join(",", Survey.Query("select Nationality, NumberOfStudents from tbl_AnnexureA where gYear = 2015 order by 1").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1))))
        ' The 2014 row keeps its 9, so saving 2015 touched only its own year.
        Assert.Equal(9L, Survey.Scalar("select NumberOfStudents from tbl_AnnexureA where gYear = 2014"))
        Assert.Equal(Color.Red, total)
        ' Angola is shown by its own name, not as the longer listed 'Portuguese Angola'.
        Assert.Equal("Angola:2", shown)
    End Sub
End Class
