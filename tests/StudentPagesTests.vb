''' <summary>Job 15: each student page keeps a typed count through Save and shows it again when reopened.</summary>
Public Class StudentPagesTests
    <Theory>
    <InlineData("cmdLearner6", "frmPage3", "gridenrolment", 4, 5, "tbl_StudentRegistration", "")>
    <InlineData("cmdLearner3", "frmStudentTotal", "gridEnrolment", 3, 6, "tbl_StudentEnrolment", "")>
    <InlineData("cmdLearner9", "frmPage5", "gridFTE", 3, 15, "tbl_StudentFTE", "")>
    <InlineData("cmdLearner12", "frmPage6_1", "gridPage6_2", 3, 6, "tbl_StudentPopulationGroup191", "")>
    <InlineData("cmdLearner1", "frmPage8", "gridNCV", 3, 6, "tbl_StudentPopulationGroupNCV", "")>
    <InlineData("cmdLearner4", "frmPage9", "gridNCV", 3, 6, "tbl_StudentPopulationGroupNCV", "")>
    <InlineData("cmdLearner7", "frmPage9_1", "gridPage8_2", 3, 6, "tbl_StudentPopulationGroupNCV", "")>
    <InlineData("cmdLearner10", "frmOtherProgrammes", "gridNSC", 3, 5, "tbl_StudentPopulationGroupNSC", "")>
    <InlineData("cmdLearner5", "frmPage9_10", "gridPage9_1", 2, 5, "tbl_StudentAgeLevel2", "")>
    <InlineData("cmdLearner8", "frmPage9_10_1", "gridPage9_1", 2, 6, "tbl_StudentAgeEnrolment", "")>
    <InlineData("cmdLearner2", "frmPage12_2", "gridPage12_1", 3, 6, "tbl_StudentPopulationGroupOcc", "")>
    <InlineData("cmdLearner14", "frmPage13", "gridPage13_1", 5, 5, "tbl_StudentBoarders", "Eastern Cape")>
    <InlineData("cmdLearner11", "frmPage14", "gridPage9_1", 2, 6, "tbl_SNEStudentEnrolment", "")>
    Public Sub ATypedCountIsSavedAndShownAgain(ByVal button As String, ByVal page As String, ByVal grid As String, ByVal col As Integer, ByVal row As Integer, ByVal table As String, ByVal rowHeading As String)
        Survey.CampusSite()
        Dim shown As String = Nothing
        UI.Run(Sub()
                   Forms.frmMainMenu.EditMode = "Edit"
                   Forms.frmMainMenu.Show()
                   CType(Member(Forms.frmMainMenu, button), Button).PerformClick()
                   Dim form = CType(Member(Forms, page), Form)
                   Assert.True(form.Visible)
                   ' A row whose heading is its key gets the heading that the grid's saved layout held.
                   If rowHeading <> "" Then Member(form, grid).SetText(1, row, rowHeading)
                   Survey.Type(Member(form, grid), col, row, 7)
                   CType(Member(form, "cmdSave"), Button).PerformClick()
                   CType(Member(form, "cmdMenu"), Button).PerformClick()
                   Assert.Equal(New String() {"frmMainMenu"}, Survey.Shown())
                   CType(Member(Forms.frmMainMenu, button), Button).PerformClick()
                   form = CType(Member(Forms, page), Form)
                   shown = Survey.Cell(Member(form, grid), col, row)
               End Sub)
        Assert.Equal(7L, Survey.Scalar("select sum(" & If(table = "tbl_StudentBoarders", "MaleEnrolment", "Quantity") & ") from " & table))
        Assert.Equal("7", shown)
    End Sub
End Class
