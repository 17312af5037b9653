''' <summary>The staff list and the educator pages.</summary>
Public Class StaffTests
    ''' <summary>
    ''' The educator ID used throughout this class; it is typed into the grid, queued as input and
    ''' compared with stored rows.
    ''' </summary>
    Private Const Id As String = "8001015009087"

    ''' <summary>
    ''' Inserts a 2015 staff row for college 700000001, campus 700000003, with fixed initials and
    ''' citizen status. The ID and surname are joined into the SQL text, so they must not contain a
    ''' single quote.
    ''' </summary>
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
        ' Removed from a campus before, so the ID is known and opens for editing.
        Survey.Execute("insert into tbl_StaffDetail (CollegeEmisNumber, CampusEmisNumber, IDNumber, Surname, Initials, CitizenStatusCD, SurveyYear) values (0, 700000002, '" & Id & "', 'Dube', 'B', 1, 2014)")
        Dim listed, reopened As String
        listed = Nothing : reopened = Nothing
        UI.Run(Sub()
                   OpenStaffList()
                   ' The ID is queued before Add New is clicked, so the input Add New asks for is
                   ' taken from UI.Inputs; the page then shows that ID in cell (2, 10).
                   UI.Inputs.Enqueue(Id)
                   Forms.frmSelectEducator.cmdAddNew.PerformClick()
                   Dim page = Forms.frmEducatorData
                   Dim grid = page.gridgeneral
                   Assert.Equal(Id, Survey.Cell(grid, 2, 10))
                   ' Fills the general details; the date of birth in cell (2, 13) is given as the
                   ' bare year 1980 so the first save fails the date check.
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
                   ' A training course with a value of 8 in (5, 26) becomes a tbl_StaffTraining
                   ' row once a save succeeds.
                   Survey.Type(grid, 2, 26, "First aid")
                   Survey.Type(grid, 5, 26, 8)
                   ' The refused save writes nothing: no training row exists yet and the save
                   ' button stays yellow, the colour these tests read as unsaved.
                   page.cmdSave.PerformClick()
                   Assert.Contains("User Message: You must complete the date of birth in the format yyyymmdd to save", UI.Messages)
                   Assert.Equal(0L, Survey.Scalar("select count(*) from tbl_StaffTraining"))
                   Assert.Equal(Color.Yellow, page.cmdSave.BackColor)
                   ' The slashed form 1980/01/01 passes, and the same text comes back when the
                   ' educator is reopened.
                   Survey.Type(grid, 2, 13, "1980/01/01")
                   page.cmdSave.PerformClick()
                   listed = Survey.Cell(Forms.frmSelectEducator.gridEducator, 1, 1) & "," & Survey.Cell(Forms.frmSelectEducator.gridEducator, 2, 1)
                   ' Changing a cell after saving makes the page unsaved again, so Previous asks
                   ' before leaving.
                   Survey.Type(grid, 9, 3, 1)
                   ' Answering No keeps the page visible instead of moving back; closingFlag is
                   ' True at that point.
                   UI.Answer = DialogResult.No
                   page.cmdPrevious.PerformClick()
                   Assert.True(page.Visible)
                   Assert.True(modGeneral.closingFlag)
                   UI.Answer = DialogResult.Yes
                   ' With Yes set, the change is saved and Previous then leaves the page for the
                   ' list.
                   page.cmdSave.PerformClick()
                   page.cmdPrevious.PerformClick()
                   Forms.frmSelectEducator.gridEducator.SetActiveCell(1, 1)
                   Forms.frmSelectEducator.cmdEdit.PerformClick()
                   grid = Forms.frmEducatorData.gridgeneral
                   reopened = String.Join(",", Survey.Cell(grid, 8, 5), Survey.Cell(grid, 2, 10), Survey.Cell(grid, 2, 13), Survey.Cell(grid, 2, 26), Survey.Cell(grid, 5, 26))
               End Sub)
        Assert.Equal("Dube  B," & Id, listed)
        Assert.Equal("Dube," & Id & ",1980/01/01,First aid,8", reopened)
        ' Exactly one training row exists, so the later save did not add a second course.
        Assert.Equal("First aid", String.Join(",", Survey.Query("select CourseName from tbl_StaffTraining").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        ' Rows are ordered by college: the 2014 row keeps college 0 and an empty SiteType, and a
        ' new row at college 700000001 gets SiteType 1, so adding a known ID added a row instead
        ' of moving the old one.
        Assert.Equal("0:,700000001:1", String.Join(",", Survey.Query("select CollegeEmisNumber, SiteType from tbl_StaffDetail order by 1").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1))))
    End Sub

    <Fact>
    Public Sub RemoveTakesTheEducatorOffThisCampusAndUpdateIdRenamesAPassportEverywhere()
        Survey.CampusSite()
        AddEducator(Id, "Dube")
        AddEducator("P1234567", "Khumalo")
        ' Last year's row at another college keeps its year when the ID is renamed.
        Survey.Execute("insert into tbl_StaffDetail (CollegeEmisNumber, CampusEmisNumber, IDNumber, Surname, Initials, CitizenStatusCD, SurveyYear) values (700000009, 700000009, 'P1234567', 'Khumalo', 'A', 1, 2014)")
        ' Each of the six linked tables gets three rows: both IDs for 2015 and a 2014 row for the
        ' passport number, so the rename can be checked in every table and both years.
        For Each table In New String() {"tbl_StaffTraining", "tbl_StaffQualificationType", "tbl_LecturerQualificationSubject", "tbl_LecturerTeachingSubject", "tbl_LecturerContactMonth", "tbl_LecturerTeachingFields"}
            Survey.Execute("insert into " & table & " (CollegeEmisNumber, CampusEmisNumber, SurveyYear, IDNumber) values (700000001, 700000003, 2015, '" & Id & "'), (700000001, 700000003, 2015, 'P1234567'), (700000001, 700000003, 2014, 'P1234567')")
        Next
        ' A new ID that the last table refuses.
        Survey.Execute("create trigger refuse before update on tbl_StaffTraining when new.IDNumber = 'P7654321' begin select raise(abort, 'refused'); end")
        Dim listed As String = Nothing
        UI.Run(Sub()
                   OpenStaffList()
                   Dim list = Forms.frmSelectEducator
                   list.gridEducator.SetActiveCell(1, 3)
                   list.cmdSpecialisation.PerformClick()
                   list.cmdStaffteaching.PerformClick()
                   Assert.Equal(New String() {"User Message: Please select a staff member to continue", "User Message: Please select a staff member to continue"}, UI.Messages.ToArray())
                   list.gridEducator.SetActiveCell(1, 1)
                   ' Remove keeps the staff row but sets its college to 0, as the final query
                   ' shows for 8001015009087, and the educator leaves the list.
                   list.cmdDelete.PerformClick()
                   list.gridEducator.SetActiveCell(1, 1)
                   UI.Inputs.Enqueue("7001015009099")
                   list.cmdUpdateID.PerformClick()
                   ' Only one educator is listed now, so the second line's ID cell is empty and
                   ' listed ends with a bar.
                   listed = Survey.Cell(list.gridEducator, 2, 1) & "|" & Survey.Cell(list.gridEducator, 2, 2)
                   list.gridEducator.SetActiveCell(1, 1)
                   ' The trigger aborts this rename at tbl_StaffTraining; an error message names
                   ' 'refused', and the final checks find no P7654321 in any table, so every table
                   ' still holds 7001015009099.
                   UI.Inputs.Enqueue("P7654321")
                   list.cmdUpdateID.PerformClick()
               End Sub)
        Assert.Contains(UI.Messages, Function(m) m.StartsWith("Error") AndAlso m.Contains("refused"))
        Assert.Equal("7001015009099|", listed)
        ' Ordered by ID then college: the rename reached both the 2015 row and the 2014 row at
        ' college 700000009, while the removed educator keeps college 0.
        Assert.Equal("7001015009099:700000001:2015,7001015009099:700000009:2014,8001015009087:0:2015", String.Join(",", Survey.Query("select IDNumber, CollegeEmisNumber, SurveyYear from tbl_StaffDetail order by 1, 2").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1) & ":" & r(2))))
        For Each table In New String() {"tbl_StaffTraining", "tbl_StaffQualificationType", "tbl_LecturerQualificationSubject", "tbl_LecturerTeachingSubject", "tbl_LecturerContactMonth", "tbl_LecturerTeachingFields"}
            ' In each linked table both passport rows, 2015 and 2014, carry the new ID, and the
            ' removed educator's row is still there under its own ID.
            Assert.Equal("7001015009099,7001015009099," & Id, String.Join(",", Survey.Query("select IDNumber from " & table & " order by 1").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        Next
    End Sub
End Class

''' <summary>
''' Tests of the educator detail pages and of the dialogs that add subjects and occupational
''' qualifications.
''' </summary>
Public Class EducatorPagesTests
    Private Const Id As String = "8001015009087"

    ''' <summary>
    ''' Sets up the sample site and one 2015 educator with the class ID at college 700000001, campus
    ''' 700000003.
    ''' </summary>
    Private Shared Sub Educator()
        Survey.CampusSite()
        Survey.Execute("insert into tbl_StaffDetail (CollegeEmisNumber, CampusEmisNumber, IDNumber, Surname, Initials, CitizenStatusCD, SurveyYear) values (700000001, 700000003, '" & Id & "', 'Dube', 'A', 1, 2015)")
    End Sub

    <Fact>
    Public Sub QualificationsOfBothPagesAreSavedAndShownAgain()
        Educator()
        ' A stored qualification of type 31 is on the pages before any change; it must still be
        ' there after every save, including the refused one.
        Survey.Execute("insert into tbl_StaffQualificationType values (700000001, 700000003, 2015, '" & Id & "', 31, '', '0', 0)")
        Dim ticks As String = Nothing
        Dim refused As Color
        UI.Run(Sub()
                   Forms.frmSelectEducator.Show()
                   Forms.frmSelectEducator.gridEducator.SetActiveCell(1, 1)
                   Forms.frmSelectEducator.cmdSpecialisation.PerformClick()
                   Dim first = Forms.frmLecQualifications1
                   Survey.Type(first.gridQual, 3, 8, 1)
                   first.cmdSave.PerformClick()
                   first.cmdNext.PerformClick()
                   Dim second = Forms.frmLecQualifications2
                   Survey.Type(second.gridQual, 3, 14, 1)
                   Survey.Type(second.gridQual, 2, 28, "Electrician")
                   second.cmdSave.PerformClick()
                   ' Until 4.27 is filled the save is refused, the button stays yellow and the
                   ' stored type 31 row is untouched.
                   Assert.Contains("User Message: You need to enter a value for 4.27", UI.Messages)
                   Assert.Equal(Color.Yellow, second.cmdSave.BackColor)
                   Assert.Equal(1L, Survey.Scalar("select count(*) from tbl_StaffQualificationType where QualificationTypeCD = 31"))
                   Survey.Type(second.gridQual, 3, 29, 2)
                   second.cmdSave.PerformClick()
                   second.cmdNext.PerformClick()
                   ticks = Survey.Cell(Forms.frmLecQualifications1.gridQual, 1, 8) & ":" & Survey.Cell(Forms.frmLecQualifications1.gridQual, 3, 8)
                   Forms.frmLecQualifications1.cmdSave.PerformClick()
                   Forms.frmLecQualifications1.cmdNext.PerformClick()
                   second = Forms.frmLecQualifications2
                   ticks &= "," & Survey.Cell(second.gridQual, 1, 14) & ":" & Survey.Cell(second.gridQual, 3, 14) & "," & Survey.Cell(second.gridQual, 2, 28) & "," & Survey.Cell(second.gridQual, 3, 29)
                   second.cmdSave.PerformClick()
                   ' A save that the database refuses keeps what was stored, and the page unsaved.
                   Survey.RefuseInserts("tbl_StaffQualificationType")
                   Survey.Click(second.gridQual, 3, 14)
                   second.cmdSave.PerformClick()
                   refused = second.cmdSave.BackColor
               End Sub)
        Assert.Equal(Color.Yellow, refused)
        ' The stored codes, in order, are 3 from the first page, the earlier 31 and 39 from the
        ' second page; the refused save removed none of them.
        Assert.Equal("3,31,39", String.Join(",", Survey.Query("select QualificationTypeCD from tbl_StaffQualificationType order by 1").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        Assert.Equal("3:1,39:1,Electrician,2", ticks)
    End Sub

    <Fact>
    Public Sub AnOccupationalQualificationIsAddedOnlyWhenComplete()
        Survey.CampusSite()
        Dim listed As Boolean
        Dim saved As String = Nothing
        UI.Run(Sub()
                   Forms.frmPage12_1.Show()
                   Forms.frmPage12_1.cmdAdd.PerformClick()
                   Dim add = Forms.frmAddQualification
                   add.txtTitle.Text = "Welder"
                   add.txtNQFID.Text = "7777"
                   add.cmdSave.PerformClick()
                   ' Title and NQF ID alone are not enough: the only message asks for the NQF
                   ' field.
                   Assert.Equal(New String() {"User Message: You must select the NQF field"}, UI.Messages.ToArray())
                   ' Field index 5 is stored as NQFField 6 and level index 1 as 'Level 3', as the
                   ' final check on saved shows.
                   add.cboField.SelectedIndex = 5
                   add.cboLevel.SelectedIndex = 1
                   add.cmdSave.PerformClick()
                   ' The new qualification is listed in cboSelect as its NQF ID and title joined
                   ' by a space, '7777 Welder'.
                   listed = Forms.frmPage12_1.cboSelect.Items.Cast(Of Object).Any(Function(i) i.ToString() = "7777 Welder")
                   saved = String.Join(",", Survey.Query("select NQFField, QualificationTitle, NQFLevel from lst_OccupationalQualification where NQFID = 7777").Rows(0).ItemArray)
                   ' A list that can't be read on closing is reported, and the connection closed.
                   Forms.frmPage12_1.cmdAdd.PerformClick()
                   ' With the table dropped, Cancel cannot reread the list; the message names the
                   ' table and ModDatabaseConnection.cn is Nothing afterwards.
                   Survey.Execute("drop table lst_OccupationalQualification")
                   Forms.frmAddQualification.cmdCancel.PerformClick()
               End Sub)
        Assert.True(listed)
        Assert.Contains(UI.Messages, Function(m) m.Contains("lst_OccupationalQualification"))
        Assert.Null(ModDatabaseConnection.cn)
        Assert.Equal("6,Welder,Level 3", saved)
    End Sub

    <Fact>
    Public Sub TeachingSubjectsMonthsAndFieldsAreSavedAndShownAgain()
        Educator()
        ' Thirteen subjects the educator is qualified in fill lines 1 to 13 of 4.23.
        For code As Integer = 3101 To 3113
            Survey.Execute("insert into lst_Subject (SubjectCode, Description, Programme) values ('" & code & "', 'Subject " & code & "', 'NC(V)')")
            ' Each of the thirteen subjects is also linked to the educator as a qualified subject,
            ' which is why the count after adding 3001 is 14.
            Survey.Execute("insert into tbl_LecturerQualificationSubject values (700000001, 700000003, 2015, '" & Id & "', '" & code & "', 1, 1)")
        Next
        Dim shown, subjects As String
        shown = Nothing : subjects = Nothing
        Dim refused As Color
        UI.Run(Sub()
                   Forms.frmSelectEducator.Show()
                   Forms.frmSelectEducator.gridEducator.SetActiveCell(1, 1)
                   Forms.frmSelectEducator.cmdLoad.PerformClick()
                   Dim page = Forms.frmEducatorTeaching
                   ' optCode makes the search text a subject code; each Go adds the found subject
                   ' as a line.
                   page.optCode.Checked = True
                   ' A subject picked again below a removed line is still refused.
                   For Each code In New String() {"1001", "2001"}
                       page.txtsearch.Text = code
                       page.cmdGo.PerformClick()
                   Next
                   Assert.Equal(Color.Yellow, page.cmdSave.BackColor)
                   page.txtRow.Text = "1"
                   page.cmdRemove.PerformClick()
                   For Each code In New String() {"2001", "1001"}
                       page.txtsearch.Text = code
                       page.cmdGo.PerformClick()
                   Next
                   Assert.Contains("User Message: The subject you have selected has already been assigned as a teaching subject.", UI.Messages)
                   ' 1001 comes back as the second line, after 2001, and the third line in (2, 4)
                   ' stays empty because the repeated 2001 was refused.
                   Assert.Equal("1001 Sample Report 191 Subject Report 191", Survey.Cell(page.gridSubjects, 2, 2))
                   Assert.Equal("", Survey.Cell(page.gridSubjects, 2, 4))
                   Survey.Type(page.gridSubjects, 3, 2, 4)
                   Survey.Type(page.gridSubjects, 4, 2, 10)
                   Survey.Type(page.gridmonths, 3, 3, 1)
                   page.cmdSave.PerformClick()
                   page.cmdNext.PerformClick()
                   Dim qualified = Forms.frmEducatorTeaching1
                   qualified.optCode.Checked = True
                   ' 3001 is added on the first Go and refused on the second.
                   For i As Integer = 1 To 2
                       qualified.txtsearch.Text = "3001"
                       qualified.cmdGo.PerformClick()
                   Next
                   Assert.Contains("User Message: The subject you have selected has already been assigned as a subject.", UI.Messages)
                   Assert.Equal("", Survey.Cell(qualified.gridSubjects, 5, 18))
                   ' The 6 typed in (3, 17) is saved as TeachingExperience of 3001, per the final
                   ' check.
                   Survey.Type(qualified.gridSubjects, 3, 17, 6)
                   qualified.cmdSave.PerformClick()
                   qualified.cmdPrevious.PerformClick()
                   Forms.frmSelectEducator.gridEducator.SetActiveCell(1, 1)
                   Forms.frmSelectEducator.cmdLoad2.PerformClick()
                   Dim fields = Forms.frmEducatorTeaching2
                   ' On the fields page a 1 in (4, 9) and 12 in (6, 9) are stored as organising
                   ' field 5 with 12 teaching hours.
                   Survey.Type(fields.gridFields, 4, 9, 1)
                   Survey.Type(fields.gridFields, 6, 9, 12)
                   fields.cmdSave.PerformClick()
                   fields.cmdPrevious.PerformClick()
                   Forms.frmSelectEducator.gridEducator.SetActiveCell(1, 1)
                   Forms.frmSelectEducator.cmdLoad.PerformClick()
                   page = Forms.frmEducatorTeaching
                   shown = String.Join(",", Survey.Cell(page.gridSubjects, 3, 2), Survey.Cell(page.gridSubjects, 4, 2), Survey.Cell(page.gridmonths, 3, 3))
                   ' The stored subjects are read before the refused save below; 2001 has level
                   ' and hours 0 since none were typed for it.
                   subjects = String.Join("|", Survey.Query("select SubjectCode, TeachingLevel, TeachingHours from tbl_LecturerTeachingSubject order by 1").Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)))
                   ' A save that the database refuses leaves the page marked unsaved.
                   Survey.RefuseInserts("tbl_LecturerTeachingSubject")
                   Survey.Type(page.gridSubjects, 3, 2, 5)
                   page.cmdSave.PerformClick()
                   refused = page.cmdSave.BackColor
               End Sub)
        Assert.Equal("4,10,1", shown)
        Assert.Equal(Color.Yellow, refused)
        Assert.Equal("1001,4,10|2001,0,0", subjects)
        Assert.Equal(2L, Survey.Scalar("select MonthCD from tbl_LecturerContactMonth"))
        Assert.Equal("3001,6", String.Join(",", Survey.Query("select SubjectCode, TeachingExperience from tbl_LecturerQualificationSubject where SubjectCode = '3001'").Rows(0).ItemArray))
        Assert.Equal(14L, Survey.Scalar("select count(*) from tbl_LecturerQualificationSubject"))
        Assert.Equal("5,12", String.Join(",", Survey.Query("select OrganisingFieldCD, TeachingHours from tbl_LecturerTeachingFields").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub AddSubjectsSearchesAndAddsANewCodeOnly()
        Survey.CampusSite()
        Dim found As String = Nothing
        UI.Run(Sub()
                   Dim add = Forms.frmAddSubjects
                   add.Show()
                   add.OptSearch1.Checked = True
                   add.txtSearch.Text = "NSC"
                   add.cmdSubjects.PerformClick()
                   ' found joins cells (1, 1) and (1, 2); the search for NSC gives 4001 and an
                   ' empty second cell.
                   found = Survey.Cell(add.gridSubjectList, 1, 1) & "|" & Survey.Cell(add.gridSubjectList, 1, 2)
                   add.txtSubjectCode.Text = "1001"
                   add.txtSubjectName.Text = "Copy"
                   add.cboProgramme.Text = "NSC"
                   ' Code 1001 already exists, so this save is refused and its count stays 1.
                   add.cmdSaveSubject.PerformClick()
                   add.txtSubjectCode.Text = "5001"
                   add.txtSubjectName.Text = "Welding"
                   add.cboProgramme.Text = "NC(V)"
                   add.cmdSaveSubject.PerformClick()
               End Sub)
        Assert.Equal("4001|", found)
        Assert.Contains("User Message: This subject code already exists and cannot be used again.", UI.Messages)
        Assert.Equal(1L, Survey.Scalar("select count(*) from lst_Subject where SubjectCode = '1001'"))
        Assert.Equal("Welding,NC(V)", String.Join(",", Survey.Query("select Description, Programme from lst_Subject where SubjectCode = '5001'").Rows(0).ItemArray))
    End Sub
End Class
