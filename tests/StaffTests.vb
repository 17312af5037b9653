''' <summary>Jobs 11 to 14: the staff list and the educator pages.</summary>
Public Class StaffTests
    Private Const Id As String = "8001015009087"

    Private Shared Sub AddEducator(ByVal id As String, ByVal surname As String)
        Survey.Execute("insert into tbl_StaffDetail (CollegeEmisNumber, CampusEmisNumber, IDNumber, Surname, Initials, CitizenStatusCD, SurveyYear) values (700000001, 700000003, '" & id & "', '" & surname & "', 'A', 1, 2015)")
    End Sub

    Private Shared Sub OpenStaffList()
        Forms.frmMainMenu.EditMode = "Edit"
        Forms.frmMainMenu.Show()
        Forms.frmMainMenu.cmdStaff.PerformClick()
    End Sub

    <Fact>
    Public Sub ANewEducatorIsCheckedSavedListedAndShownAgain()
        Survey.CampusSite()
        Dim listed, reopened As String
        listed = Nothing : reopened = Nothing
        UI.Run(Sub()
                   OpenStaffList()
                   UI.Inputs.Enqueue(Id)
                   Forms.frmSelectEducator.cmdAddNew.PerformClick()
                   Dim page = Forms.frmEducatorData
                   Dim grid = page.gridgeneral
                   Assert.Equal(Id, Survey.Cell(grid, 2, 10))
                   Survey.Type(grid, 2, 5, "Mr")
                   Survey.Type(grid, 4, 5, "B")
                   Survey.Type(grid, 8, 5, "Dube")
                   Survey.Type(grid, 4, 9, 1)
                   Survey.Type(grid, 2, 10, Id)
                   Survey.Type(grid, 9, 3, 2)
                   Survey.Type(grid, 9, 4, 1)
                   Survey.Type(grid, 9, 7, "Pretoria")
                   Survey.Type(grid, 9, 16, 2)
                   Survey.Type(grid, 9, 22, 1)
                   Survey.Type(grid, 2, 13, "1980")
                   page.cmdSave.PerformClick()
                   Assert.Contains("User Message: You must complete the date of birth in the format yyyymmdd to save", UI.Messages)
                   Survey.Type(grid, 2, 13, "1980/01/01")
                   Survey.Type(grid, 2, 26, "First aid")
                   Survey.Type(grid, 5, 26, 8)
                   page.cmdSave.PerformClick()
                   listed = Survey.Cell(Forms.frmSelectEducator.gridEducator, 1, 1) & "," & Survey.Cell(Forms.frmSelectEducator.gridEducator, 2, 1)
                   page.cmdPrevious.PerformClick()
                   Forms.frmSelectEducator.gridEducator.SetActiveCell(1, 1)
                   Forms.frmSelectEducator.cmdEdit.PerformClick()
                   grid = Forms.frmEducatorData.gridgeneral
                   reopened = String.Join(",", Survey.Cell(grid, 8, 5), Survey.Cell(grid, 2, 10), Survey.Cell(grid, 2, 13), Survey.Cell(grid, 2, 26), Survey.Cell(grid, 5, 26))
               End Sub)
        Assert.Equal("Dube  B," & Id, listed)
        Assert.Equal("Dube," & Id & ",1980/01/01,First aid,8", reopened)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheEducatorFromEveryTableAndUpdateIdRenamesThemEverywhere()
        Survey.CampusSite()
        AddEducator(Id, "Dube")
        AddEducator("7001015009088", "Khumalo")
        For Each table In New String() {"tbl_StaffTraining", "tbl_StaffQualificationType", "tbl_LecturerQualificationSubject", "tbl_LecturerTeachingSubject", "tbl_LecturerContactMonth", "tbl_LecturerTeachingFields"}
            Survey.Execute("insert into " & table & " (CollegeEmisNumber, CampusEmisNumber, SurveyYear, IDNumber) values (700000001, 700000003, 2015, '" & Id & "'), (700000001, 700000003, 2015, '7001015009088')")
        Next
        Dim listed As String = Nothing
        UI.Run(Sub()
                   OpenStaffList()
                   Dim list = Forms.frmSelectEducator
                   list.gridEducator.SetActiveCell(1, 3)
                   list.cmdSpecialisation.PerformClick()
                   list.cmdStaffteaching.PerformClick()
                   Assert.Equal(New String() {"User Message: Please select a staff member to continue", "User Message: Please select a staff member to continue"}, UI.Messages.ToArray())
                   list.gridEducator.SetActiveCell(1, 1)
                   list.cmdDelete.PerformClick()
                   list.gridEducator.SetActiveCell(1, 1)
                   UI.Inputs.Enqueue("7001015009099")
                   list.cmdUpdateID.PerformClick()
                   listed = Survey.Cell(list.gridEducator, 2, 1) & "|" & Survey.Cell(list.gridEducator, 2, 2)
               End Sub)
        Assert.Equal("7001015009099|", listed)
        For Each table In New String() {"tbl_StaffDetail", "tbl_StaffTraining", "tbl_StaffQualificationType", "tbl_LecturerQualificationSubject", "tbl_LecturerTeachingSubject", "tbl_LecturerContactMonth", "tbl_LecturerTeachingFields"}
            Assert.Equal("7001015009099", String.Join(",", Survey.Query("select IDNumber from " & table).Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        Next
    End Sub
End Class
