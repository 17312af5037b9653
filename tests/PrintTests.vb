''' <summary>Job 16: the survey and the staff pages reach the printer, in the order the code prints them.</summary>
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
        Dim printed = Printouts.NewOnes(before, 16, 180)
        Assert.Equal(16, printed.Count)
        Dim headings As String() = {"General Information", "Hostel and SETA Information", "Count Information", "Student Enrolment Information", "Student Registration"}
        For i As Integer = 0 To headings.Length - 1
            Assert.Contains(headings(i), printed(i))
        Next
        Assert.Contains("Student SNE Information", printed(14))
        Assert.All(printed, Sub(text) Assert.Contains("700000003", text))
    End Sub
End Class
