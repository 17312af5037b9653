''' <summary>The survey and the staff pages reach the printer, in the order the code prints them.</summary>
Public Class PrintTests
    <Fact>
    Public Sub PrintSurveyPrintsEveryPageInOrder()
        Survey.CampusSite()
        Dim before = Printouts.Existing()
        UI.Run(Sub()
                   Forms.frmMainMenu.EditMode = "Edit"
                   Forms.frmMainMenu.Show()
                   Forms.frmMainMenu.cmdPrintSurvey.PerformClick()
               End Sub, 300)
        ' NewOnes waits up to 180 seconds for the 16 PDFs and returns them oldest first, so
        ' printed(i) follows the order of printing.
        Dim printed = Printouts.NewOnes(before, 16, 180)
        Assert.Equal(16, printed.Count)
        Dim headings As String() = {"General Information", "Hostel and SETA Information", "Count Information", "Student Enrolment Information", "Student Registration"}
        ' The first five printouts carry the first five page headings in turn, and the fifteenth,
        ' at index 14, carries the SNE page.
        For i As Integer = 0 To headings.Length - 1
            Assert.Contains(headings(i), printed(i))
        Next
        Assert.Contains("Student SNE Information", printed(14))
        Assert.All(printed, Sub(text) Assert.Contains("700000003", text))
    End Sub
End Class

Public Class StaffPrintTests
    Private Const Id As String = "8001015009087"

    <Fact>
    Public Sub PrintSurveyOfOneEducatorPrintsTheirPages()
        Survey.CampusSite()
        Survey.Execute("insert into tbl_StaffDetail (CollegeEmisNumber, CampusEmisNumber, IDNumber, Surname, Initials, CitizenStatusCD, SurveyYear) values (700000001, 700000003, '" & Id & "', 'Dube', 'A', 1, 2015)")
        Dim before = Printouts.Existing()
        UI.Run(Sub()
                   Dim list = Forms.frmSelectEducator
                   list.Show()
                   ' Clicking row 1 of gridEducator selects a row of the list before its survey is
                   ' printed.
                   Survey.Click(list.gridEducator, 1, 1)
                   list.cmdPrintSurvey.PerformClick()
               End Sub, 300)
        ' Six PDFs are awaited for up to 120 seconds. The first four show the ID number and the
        ' fifth the lecturer teaching heading.
        Dim printed = Printouts.NewOnes(before, 6, 120)
        Assert.Equal(6, printed.Count)
        Assert.All(printed.Take(4), Sub(text) Assert.Contains(Id, text))
        Assert.Contains("Lecturer Teaching Details", printed(4))
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub PrintStaffListPrintsEachCellWholeAsTheScreenShowsIt()
        Survey.CampusSite()
        Survey.Execute("insert into tbl_StaffDetail (CollegeEmisNumber, CampusEmisNumber, IDNumber, Surname, Initials, PersalNo, EmployeeNumber, CitizenStatusCD, SurveyYear) values (700000001, 700000003, '" & Id & "', 'Mokoena', 'T', '12345678', 'EMP001', 1, 2015)")
        Dim before = Printouts.Existing()
        UI.Run(Sub()
                   Forms.frmSelectEducator.Show()
                   ' cmdPrint prints the staff list as it stands on screen: one PDF holding the
                   ' surname, the initials and the Persal number.
                   Forms.frmSelectEducator.cmdPrint.PerformClick()
               End Sub)
        Dim printed = Printouts.NewOnes(before, 1)
        Assert.Single(printed)
        ' pdftotext gives the two spaces between surname and initials as one.
        Assert.Matches("Mokoena\s+T\b", printed(0))
        Assert.Contains("12345678", printed(0))
    End Sub
End Class
