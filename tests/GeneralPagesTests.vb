''' <summary>General information, Hostels and the Staff summary.</summary>
Public Class GeneralPagesTests
    <Fact>
    Public Sub GeneralInformationIsCheckedSavedAndShownAgain()
        Survey.CampusSite()
        Dim reopened As String = Nothing
        UI.Run(Sub()
                   Forms.frmMainMenu.EditMode = "Edit"
                   Forms.frmMainMenu.Show()
                   Forms.frmMainMenu.cmdGeneral.PerformClick()
                   Dim page = Forms.frmPage2
                   Dim grid = page.gridGeneralInfo
                   ' Cell and Type take the column first, then the row; column 6 of row 7 holds
                   ' "Sample Campus" from CampusSite.
                   Assert.Equal("Sample Campus", Survey.Cell(grid, 6, 7))
                   Survey.Type(grid, 6, 18, "12")
                   Survey.Type(grid, 6, 19, "Main Road")
                   Survey.Type(grid, 6, 20, "Pretoria")
                   Survey.Type(grid, 6, 26, "A Manager")
                   Survey.Type(grid, 13, 28, 1)
                   Survey.Type(grid, 13, 33, 2)
                   Survey.Type(grid, 6, 48, 1)
                   ' A longitude of 40.5 is outside 16 to 33, so the first save is refused with
                   ' the message asserted after the run, and Save stays yellow as unsaved.
                   Survey.Type(grid, 7, 54, "40.5")
                   Survey.Type(grid, 7, 55, "-25.7")
                   page.cmdSave.PerformClick()
                   Assert.Equal(Color.Yellow, page.cmdSave.BackColor)
                   ' With 28.2 the save goes through and the yellow goes. The refusal is the only
                   ' message recorded, so neither successful save adds one.
                   Survey.Type(grid, 7, 54, "28.2")
                   page.cmdSave.PerformClick()
                   Assert.NotEqual(Color.Yellow, page.cmdSave.BackColor)
                   ' Previous returns to the main menu alone, and opening General again shows what
                   ' was saved.
                   page.cmdPrevious.PerformClick()
                   Assert.Equal(New String() {"frmMainMenu"}, Survey.Shown())
                   Forms.frmMainMenu.cmdGeneral.PerformClick()
                   grid = Forms.frmPage2.gridGeneralInfo
                   ' Row 48 reads back with CHIETA in column 5, beside the 1 typed in column 6.
                   reopened = String.Join(",", Survey.Cell(grid, 6, 18), Survey.Cell(grid, 6, 19), Survey.Cell(grid, 6, 20), Survey.Cell(grid, 6, 26), Survey.Cell(grid, 7, 54), Survey.Cell(grid, 5, 48), Survey.Cell(grid, 6, 48))
                   Forms.frmPage2.cmdSave.PerformClick()
               End Sub)
        Assert.Equal(New String() {"User Message: Longitude value must be between 16 and 33"}, UI.Messages.ToArray())
        ' The number and street typed in rows 18 and 19 are stored as one Physical_Street, "12
        ' Main Road", and split back into "12" and "Main Road" when the page reopens.
        Assert.Equal("12 Main Road", Survey.Scalar("select Physical_Street from tbl_GeneralInformation where CampusEmisNumber = 700000003"))
        ' After both saves, and the save of the reopened page, the campus keeps one SETA row, with
        ' SETAID 5.
        Assert.Equal("5", String.Join(",", Survey.Query("select SETAID from tbl_SETAAccreditation where CampusEmisNumber = 700000003").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        Assert.Equal("12,Main Road,Pretoria,A Manager,28.2,CHIETA,1", reopened)
    End Sub
End Class

Public Class HostelTests
    <Fact>
    Public Sub AHostelIsAddedShownWhenClickedAndDeleted()
        Survey.CampusSite()
        ' Five hostels listed before it, the first with no street, and one of the same name at the central office.
        For i As Integer = 1 To 5
            ' Hostel 1 gets a null street, which its detail cells later show as an empty number
            ' and an empty street.
            Survey.Execute("insert into tbl_Hostels (CollegeEmisNumber, CampusEmisNumber, Physical_Building, Physical_Street) values (700000001, 700000003, 'Hostel " & i & "', " & If(i = 1, "null", "'1 Long Street'") & ")")
        Next
        Survey.Execute("insert into tbl_Hostels (CollegeEmisNumber, CampusEmisNumber, Physical_Building, Physical_Street) values (700000001, 700000002, 'North House', '1 Other Road')")
        Dim listed, detail, afterDelete As String
        listed = Nothing : detail = Nothing : afterDelete = Nothing
        UI.Run(Sub()
                   Forms.frmMainMenu.EditMode = "Edit"
                   Forms.frmMainMenu.Show()
                   Forms.frmMainMenu.cmdHostel.PerformClick()
                   Dim page = Forms.frmHostels
                   page.cmdAdd.PerformClick()
                   Dim info = page.gridGeneralInfo
                   Survey.Type(info, 7, 2, 2)
                   Survey.Type(info, 4, 9, "North House")
                   Survey.Type(info, 4, 10, "5")
                   Survey.Type(info, 4, 11, "Main Road")
                   Survey.Type(info, 4, 12, "Pretoria")
                   Survey.Type(info, 4, 15, "28.1")
                   Survey.Type(info, 4, 16, "-25.6")
                   ' Declining the prompt on Next keeps the unsaved hostel page open, as Shown
                   ' confirms.
                   UI.Answer = DialogResult.No
                   page.cmdNext.PerformClick()
                   Assert.Equal(New String() {"frmHostels"}, Survey.Shown())
                   page.cmdSaveHostel.PerformClick()
                   ' Saving again after changing the street updates the same hostel. The list
                   ' later holds one North House, and deleting it leaves row 9 empty.
                   Survey.Type(info, 4, 11, "Church Street")
                   page.cmdSaveHostel.PerformClick()
                   listed = Survey.Cell(page.gridhostels, 1, 9)
                   page.cmdAdd.PerformClick()
                   ' List rows start at 4: Hostel 1 to 5 fill rows 4 to 8 and the new hostel row
                   ' 9. Clicking a row loads that hostel into the detail grid.
                   Survey.Click(page.gridhostels, 1, 9)
                   detail = String.Join(",", Survey.Cell(info, 4, 9), Survey.Cell(info, 4, 10), Survey.Cell(info, 4, 11), Survey.Cell(info, 4, 16))
                   Survey.Click(page.gridhostels, 1, 4)
                   detail &= "|" & String.Join(",", Survey.Cell(info, 4, 9), Survey.Cell(info, 4, 10), Survey.Cell(info, 4, 11))
                   Survey.Click(page.gridhostels, 1, 9)
                   UI.Answer = DialogResult.Yes
                   page.cmdDelete.PerformClick()
                   afterDelete = Survey.Cell(page.gridhostels, 1, 8) & "|" & Survey.Cell(page.gridhostels, 1, 9)
               End Sub)
        Assert.Equal("North House", listed)
        Assert.Equal("North House,5,Church Street,-25.6|Hostel 1,,", detail)
        Assert.Equal("Hostel 5|", afterDelete)
        ' The delete removed only this campus's North House; the one at 700000002 keeps its own
        ' street.
        Assert.Equal("700000002:1 Other Road", String.Join(",", Survey.Query("select CampusEmisNumber, Physical_Street from tbl_Hostels where Physical_Building = 'North House'").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1))))
    End Sub
End Class

Public Class StaffSummaryTests
    <Fact>
    Public Sub BothGridsAreSavedAndReloadedAndStaffOpensTheStaffList()
        Survey.CampusSite()
        Dim reloaded As String = Nothing
        UI.Run(Sub()
                   Forms.frmMainMenu.EditMode = "Edit"
                   Forms.frmMainMenu.Show()
                   Forms.frmMainMenu.cmdStafffSummary.PerformClick()
                   Dim page = Forms.frmPage4
                   ' The cell's column and row decide the codes saved with each count. Column 9,
                   ' row 7 of gridPage4_2 becomes the codes 2,2,2,1,2 in tbl_StaffCount, and
                   ' column 5, row 4 of gridLectureStaff becomes 2,1,2 in tbl_LectureStaff.
                   Survey.Type(page.gridPage4_2, 9, 7, 12)
                   Survey.Type(page.gridLectureStaff, 5, 4, 3)
                   page.cmdSave.PerformClick()
                   ' Leaving by Menu and coming back reloads both grids from the tables, and
                   ' reloaded checks them as 12,3.
                   page.cmdMenu.PerformClick()
                   Forms.frmMainMenu.cmdStafffSummary.PerformClick()
                   page = Forms.frmPage4
                   reloaded = Survey.Cell(page.gridPage4_2, 9, 7) & "," & Survey.Cell(page.gridLectureStaff, 5, 4)
                   page.cmdStaff.PerformClick()
                   Assert.Equal(New String() {"frmSelectEducator"}, Survey.Shown())
               End Sub)
        ' No message at all comes up across saving, leaving, reopening and opening the staff list.
        Assert.Empty(UI.Messages)
        Assert.Equal("12,3", reloaded)
        Assert.Equal("2,2,2,1,2,12", String.Join(",", Survey.Query("select StaffCategoryCD, GenderCD, RemunerationCD, DurationCD, AppointmentNatureCD, Quantity from tbl_StaffCount").Rows(0).ItemArray))
        Assert.Equal("2,1,2,3", String.Join(",", Survey.Query("select RemunerationCD, GenderCD, DegreeTypeCD, Quantity from tbl_LectureStaff").Rows(0).ItemArray))
    End Sub
End Class
