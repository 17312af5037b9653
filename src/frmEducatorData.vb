' Loads, edits and saves one staff member's personnel details, and the training courses in grid
' rows 26 to 35, in the spreadsheet grid gridgeneral, against tbl_StaffDetail and
' tbl_StaffTraining through the shared ADODB connection cn. Callers set EducatorId and FormMode
' before the form loads. In "Edit" mode Load fills the grid from the database; otherwise it only
' seeds the ID cells. Any key typed in the grid turns the Save button yellow to mark unsaved
' changes. Save checks the entries, then updates or inserts the detail row, rewrites the training
' rows and switches the form to "Edit". The shared closingFlag decides whether closing this form
' ends the application.
Imports ADODB

Public Class frmEducatorData

    ''' <summary>
    ''' Recordset shared by the read and save methods; each one assigns a new Recordset here before
    ''' opening its query.
    ''' </summary>
    Private rs As Recordset
    Private m_EMISNumber As Double
    ''' <summary>
    ''' The ID number the form was opened with. It keys every query, including the update's WHERE
    ''' clause, and is never reassigned from the grid.
    ''' </summary>
    Private vedid As String
    Private GridCol As Short
    Private gridrow As Short
    Private GridTxt
    ''' <summary>
    ''' "Edit" makes Load read an existing staff row; any other value is treated as a new record. A
    ''' successful save sets it to "Edit".
    ''' </summary>
    Private m_mode As String
    Private newid

    Public Sub frmEducatorData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection may have been closed by the page shown before this one.
        OpenCon()
        ' A new record has no citizen status yet, so the ID goes into both ID cells, (2,10) and
        ' (5,10). The key-up handler later clears whichever cell does not match the status.
        If m_mode = "Edit" Then
            GetStaffInformation(vedid)
            GetStaffTrainingInformation(vedid)
        Else
            With gridgeneral
                .SetText(2, 10, vedid)
                .SetText(5, 10, vedid)
                Me.GroupBox2.Text = vedid
            End With
        End If

        ' Rows 1 and 2 are a print header: the campus EMIS and staff ID, then a section title.
        ' They are hidden on screen and shown only while PrintAll prints.
        gridgeneral.SetText(1, 1, " EMIS NUMBER: " & gCampusEMIS & " Staff ID: " & vedid)
        gridgeneral.SetText(1, 2, " Personnel Details")

        Dim gRow As Short

        For gRow = 1 To 2
            gridgeneral.Row = gRow
            gridgeneral.RowHidden = True
        Next
        gridgeneral.Height = 561
        Me.Text = Formcaption("Staff Details") & "-  ID number: " & vedid

    End Sub

    WriteOnly Property EducatorId() As String
        Set(ByVal value As String)
            vedid = value
        End Set
    End Property
    WriteOnly Property EmisNumber() As Double
        Set(ByVal value As Double)
            m_EMISNumber = value
        End Set
    End Property

    WriteOnly Property FormMode() As String
        Set(ByVal value As String)
            m_mode = value
        End Set
    End Property

    ''' <summary>
    ''' Fills the personnel cells from the staff detail row for the given ID. It tries this college
    ''' first and then any college. The function never assigns its result, so it returns False.
    ''' Errors are passed to ErrorMessage instead of being thrown.
    ''' </summary>
    Private Function GetStaffInformation(ByRef vedid As String) As Boolean

        'declares a class level recordset
        Try
            rs = New ADODB.Recordset

            gridgeneral.SetText(2, 10, vedid)

            ' The row kept at this college is read; an ID kept only at another college is read from
            ' there.
            rs.Open("Select * from tbl_StaffDetail WHERE CollegeEMISNumber = " & gCollegeEMIS & " and IDNumber = '" & safesql(vedid) & "'", cn)
            ' When the ID exists at several other colleges, the first row returned is used.
            ' SaveStaffInformation looks only at this college, so saving such a record inserts a
            ' new row here rather than updating the other college's row.
            If rs.EOF Then rs.Close() : rs.Open("Select * from tbl_StaffDetail WHERE IDNumber = '" & safesql(vedid) & "'", cn)

            If rs.EOF = False Then
                gridgeneral.SetText(9, 4, rs.Fields("StaffCategoryCD").Value)
                gridgeneral.SetText(9, 3, rs.Fields("sitetype").Value)
                gridgeneral.SetText(2, 5, rs.Fields("Title").Value)
                gridgeneral.SetText(4, 5, rs.Fields("Initials").Value)
                gridgeneral.SetText(8, 5, rs.Fields("Surname").Value)
                gridgeneral.SetText(4, 9, rs.Fields("citizenstatusCD").Value)

                gridgeneral.SetText(2, 6, rs.Fields("persalno").Value)
                ' A citizen status of 1 puts the ID in cell (2,10); any other status puts it in
                ' (5,10). The save and the key-up handler use the same split.
                If rs.Fields("citizenstatusCD").Value = 1 Then
                    gridgeneral.SetText(2, 10, rs.Fields("IDnumber").Value)
                Else
                    gridgeneral.SetText(5, 10, rs.Fields("IDnumber").Value)
                End If
                gridgeneral.SetText(2, 8, rs.Fields("sacenumber").Value)
                gridgeneral.SetText(9, 8, rs.Fields("gendercd").Value)
                gridgeneral.SetText(8, 6, rs.Fields("employeenumber").Value)

                gridgeneral.SetText(4, 9, rs.Fields("citizenstatusCD").Value)
                gridgeneral.SetText(5, 11, rs.Fields("nationality").Value)
                gridgeneral.SetText(2, 13, rs.Fields("DateOFBirth").Value)
                gridgeneral.SetText(9, 13, rs.Fields("populationgroupCD").Value)
                gridgeneral.SetText(2, 14, rs.Fields("Cellphone").Value)
                gridgeneral.SetText(8, 14, rs.Fields("hometelephone").Value)
                gridgeneral.SetText(9, 15, rs.Fields("homelanguagecd").Value)
                gridgeneral.SetText(9, 16, rs.Fields("disabilitycd").Value)
                gridgeneral.SetText(2, 17, rs.Fields("disabilityother").Value)
                gridgeneral.SetText(9, 19, rs.Fields("personnelcategorycd").Value)
                gridgeneral.SetText(9, 20, rs.Fields("appointmentnaturecd").Value)
                gridgeneral.SetText(9, 21, rs.Fields("durationcd").Value)
                gridgeneral.SetText(9, 22, rs.Fields("remunerationcd").Value)
            End If

        Catch ex As Exception
            ErrorMessage("frmEducatordata", Err.Description, "GetEducatorInformation Routine", Err.Number)
        End Try
    End Function

    ''' <summary>
    ''' Reads the grid and checks the entries in a fixed order. The order is: ID present, then
    ''' required fields, then date length, then citizen status, then site type and staff category.
    ''' The first failure shows a message and returns False, so cmdSave_Click saves nothing more.
    ''' Otherwise it issues one UPDATE or INSERT. It returns True only when that statement does not
    ''' throw. A database error is reported through ErrorMessage and returns False.
    ''' </summary>
    Private Function SaveStaffInformation() As Boolean
        Dim strct As String
        Dim strmain As String

        Dim idnumber
        Dim initials
        Dim Surname
        Dim citizenstatus
        Dim siteType
        Dim StaffCategory
        Dim Title
        Dim dateofbirth
        Dim strSqlword As String
        Dim gender
        Dim emp
        Dim nationality
        Dim population
        Dim Cellphone
        Dim hometelephone
        Dim homelanguage
        Dim disability
        Dim disabilityother
        Dim Personnelcategory ' answers saved are '1' and '0'
        Dim AppointmentNatureCD ' only one answer possible
        Dim Durationcode ' only one answer given similar to question 4.13
        Dim remunerationcode ' only one answer similar to 4.13
        Try

            Title = Nothing: initials = Nothing: Surname = Nothing: citizenstatus = Nothing
            siteType = Nothing: StaffCategory = Nothing: dateofbirth = Nothing: idnumber = Nothing
            gridgeneral.GetText(2, 5, Title)
            gridgeneral.GetText(4, 5, initials)
            gridgeneral.GetText(8, 5, Surname)
            gridgeneral.GetText(4, 9, citizenstatus)
            gridgeneral.GetText(9, 3, siteType)
            gridgeneral.GetText(9, 4, StaffCategory)
            gridgeneral.GetText(2, 13, dateofbirth)
            ' The ID is taken from the cell that matches the citizen status, as on load: (2,10)
            ' for status 1, (5,10) otherwise.
            If citizenstatus = 1 Then
                gridgeneral.GetText(2, 10, idnumber)
            Else
                gridgeneral.GetText(5, 10, idnumber)
            End If

            ' This check runs before EducatorRequiredFields, so a missing ID stops the save before
            ' any cell is highlighted.
            If idnumber Is Nothing OrElse CStr(idnumber) = String.Empty Then
                strct = "You must complete the ID number or Passport number to save"
                UserMessage(strct)
                Exit Function
            End If

            If EducatorRequiredFields() = False Then
                MsgBox("Please complete the highlighted fields to continue ")
                Exit Function
            End If
            ' Only the length is checked. Any 10-character text passes, for example 1980/05/17;
            ' the content is not parsed as a date.
            If Len(dateofbirth) <> 10 Then
                strct = "You must complete the date of birth in the format yyyymmdd to save"
                UserMessage(strct)
                Exit Function
            End If

            ' A citizen status of 0 is treated as question 4.10 left unanswered.
            If citizenstatus = 0 Then
                strct = "You must answer 4.10 to save"
                UserMessage(strct)
                Exit Function
            End If
            ' Only a value that GetText left as Nothing is caught here; an empty string passes
            ' this test.
            If siteType Is Nothing Or StaffCategory Is Nothing Then
                strct = "You must answer 4.1 and 4.2 to save"
                UserMessage(strct)
                Exit Function
            End If


            Dim sace = Nothing
            Dim persal = Nothing
            ' code to insert them into talble 
            '1. Sace 
            gridgeneral.GetText(2, 8, sace)
            '2. Persal 
            gridgeneral.GetText(2, 6, persal)
            '3. gender
            gridgeneral.GetText(9, 8, gender)
            '4. emp
            gridgeneral.GetText(8, 6, emp)
            '7 citizen status
            Dim citizenstatusCheck = Nothing
            ' The citizen status cell is read a second time. It replaces the earlier value only
            ' when GetText returned something.
            gridgeneral.GetText(4, 9, citizenstatusCheck)
            If citizenstatusCheck Is Nothing = False Then
                citizenstatus = citizenstatusCheck
            End If
            '7, nationality
            gridgeneral.GetText(5, 11, nationality)
            ' date of birth
            gridgeneral.GetText(2, 13, dateofbirth)
            ' populatlion group
            gridgeneral.GetText(9, 13, population)
            ' cell
            gridgeneral.GetText(2, 14, Cellphone)
            '10 home telephone
            gridgeneral.GetText(8, 14, hometelephone)
            ' 11 home language
            gridgeneral.GetText(9, 15, homelanguage)
            '12 disability
            gridgeneral.GetText(9, 16, disability)
            '13 disabilityother
            gridgeneral.GetText(2, 17, disabilityother)
            '14 Personnelcategory
            gridgeneral.GetText(9, 19, Personnelcategory)
            '15 AppointmentNatureCD
            gridgeneral.GetText(9, 20, AppointmentNatureCD)
            '16 Durationcode
            gridgeneral.GetText(9, 21, Durationcode)
            '17 remunerationcode
            gridgeneral.GetText(9, 22, remunerationcode)
            rs = New ADODB.Recordset
            ' An existing row at this college decides between update and insert. The update is keyed
            ' on that college and the ID the form was opened with, so the ID number itself can be
            ' changed to the value now in the grid.
            rs.Open(" Select * FROM tbl_staffDetail WHERE CollegeEMISNumber = " & gCollegeEMIS & " and IDNumber = '" & safesql(vedid) & "'", cn)
            If rs.EOF = False Then
                ' Numeric codes go through Val, so an empty or non-numeric cell is stored as 0.
                ' For example, Val("") gives 0 and Val("3a") gives 3. Text values go through
                ' safesql and are quoted. The survey year is always set to the current gYear.
                cn.Execute("Update tbl_staffDetail set IDnumber = '" & safesql(CStr(idnumber)) & "',CollegeEMISNumber = " & gCollegeEMIS & ",campusemisnumber = " & gCampusEMIS & ",surname = '" & safesql(CStr(Surname)) & "'," &
               " CitizenstatusCD = " & Val(citizenstatus) & ",Sitetype = " & Val(siteType) & ",Title = '" & safesql(CStr(Title)) & "',Initials = '" & safesql(CStr(initials)) & "'," &
                " PersalNo = '" & safesql(CStr(persal)) & "',Sacenumber = '" & safesql(CStr(sace)) & "', gendercd = " & Val(gender) & "," &
               " dateofbirth = '" & safesql(CStr(dateofbirth)) & "',populationgroupCD = " & Val(population) & ",cellphone = '" & safesql(CStr(Cellphone)) & "',homeTelephone = '" & safesql(CStr(hometelephone)) & "',HomelanguageCD = " & Val(homelanguage) & ",disabilityCD = " & Val(disability) & ",disabilityother = '" & safesql(CStr(disabilityother)) & "'," &
              " StaffCategoryCD=" & Val(StaffCategory) & ",personnelcategoryCD = " & Val(Personnelcategory) & ",AppointmentNatureCD= " & Val(AppointmentNatureCD) & ",remunerationCD = " & Val(remunerationcode) & ",DurationCD = " & Val(Durationcode) & "," &
               " EmployeeNumber = '" & safesql(CStr(emp)) & "', Nationality = '" & safesql(CStr(nationality)) & "', surveyyear = " & gYear.ToString & " where CollegeEMISNumber = " & gCollegeEMIS & " and IDNumber = '" & safesql(vedid) & "'")

            Else
                ' This column list and the value list built on the next line must stay in the same
                ' order. Each has 26 entries, ending with surveyyear and gYear.
                strmain = "CollegeEmisnumber,CampusEMISNumber,Sitetype,StaffCategoryCD,Title,Initials,Surname,IDNumber,citizenstatusCD,persalno,sacenumber,gendercd,dateofbirth,populationgroupcd,cellphone,hometelephone,homelanguagecd,disabilitycd,disabilityother,personnelcategorycd,appointmentnaturecd,RemunerationCD,durationcd,employeenumber,nationality,surveyyear"
                strSqlword = gCollegeEMIS & "," & gCampusEMIS & "," & Val(siteType) & "," & Val(StaffCategory) & ",'" & safesql(CStr(Title)) & "','" & safesql(CStr(initials)) & "','" & safesql(CStr(Surname)) & "','" & safesql(CStr(idnumber)) & "'," & Val(citizenstatus) & ",'" & safesql(CStr(persal)) & "','" & safesql(CStr(sace)) & "'," & Val(gender) & ",'" & safesql(CStr(dateofbirth)) & "'," & Val(population) & ",'" & safesql(CStr(Cellphone)) & "','" & safesql(CStr(hometelephone)) & "'," & Val(homelanguage) & "," & Val(disability) & ",'" & safesql(CStr(disabilityother)) & "'," & Val(Personnelcategory) & "," & Val(AppointmentNatureCD) & "," & Val(remunerationcode) & "," & Val(Durationcode) & ",'" & safesql(CStr(emp)) & "','" & safesql(CStr(nationality)) & "'," & gYear.ToString
                cn.Execute("insert into tbl_staffdetail(" & strmain & ") values (" & strSqlword & ")")
            End If
            ' Reached only when neither the status checks nor the SQL statement ended the function
            ' early.
            SaveStaffInformation = True


        Catch ex As Exception
            ErrorMessage("frmEducatordata", Err.Description, "SaveEducatorInformation Routine", Err.Number)
        End Try

    End Function

    ''' <summary>
    ''' Runs the steps in order: details first, then training, then the button colour is reset. The
    ''' reset clears the unsaved marker that cmdPrevious_Click checks. The mode then becomes "Edit",
    ''' and the selection form's list is refreshed.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Nothing more is saved, and the page stays unsaved, when the details were not saved.
        If Not SaveStaffInformation() Then Exit Sub
        ' Training rows are keyed on vedid, the ID the form was opened with, not on the ID cell
        ' now in the grid.
        SaveStaffTraining() ' this is for the 4.15 grid
        cmdSave.BackColor = SystemColors.Control
        m_mode = "Edit"
        frmSelectEducator.GetEducators()
    End Sub

    ''' <summary>
    ''' closingFlag is cleared around Me.Close, so FormClosing does not exit the application while
    ''' control moves to the qualifications form. It is set back to True afterwards, so closing that
    ''' next form ends the application.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click

        closingFlag = False
        frmLecQualifications1.EducatorId = vedid
        frmLecQualifications1.Show()
        Me.Close()
        closingFlag = True

    End Sub


    ''' <summary>
    ''' A yellow Save button means unsaved edits. The colours are compared as OLE colour values. If
    ''' the user declines to continue, closingFlag is restored and the form stays open. Otherwise
    ''' the selection form is refreshed and shown before this form closes.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrevious.Click
        Dim msg As String
        closingFlag = False

        If ColorTranslator.ToOle(cmdSave.BackColor) = ColorTranslator.ToOle(Color.Yellow) Then
            msg = "You have not yet saved your data changes." & vbCrLf & "Are you sure you want to continue without saving?"
            If Not (UserQuestion(msg)) Then closingFlag = True : Exit Sub
        End If

        With frmSelectEducator
            .GetEducators()
            .Show()
        End With

        Me.Close()
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            PrintAll(1)
        Catch ex As Exception
            ErrorMessage("frmEducatorData", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes every training row for this college, campus, survey year and ID, then inserts one
    ''' row per grid row from 26 to 35. A row whose course name is empty is dropped, even if its
    ''' hours or provider are filled. Hours go through Val, so a blank entry is stored as 0.
    ''' </summary>
    Private Sub SaveStaffTraining()

        Dim coursename
        Dim coursehours
        Dim serviceprovider
        Dim gval As Short
        With cn
            .Execute("Delete * from tbl_Stafftraining  where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and IDnumber = '" & safesql(vedid) & "'")
        End With
        serviceprovider = Nothing
        coursehours = Nothing
        For gval = 26 To 35
            coursename = Nothing : gridgeneral.GetText(2, gval, coursename)
            coursehours = Nothing : gridgeneral.GetText(5, gval, coursehours)
            serviceprovider = Nothing : gridgeneral.GetText(7, gval, serviceprovider)
            If coursename IsNot Nothing AndAlso String.IsNullOrEmpty(coursename) = False Then
                With cn
                    .Execute("Insert into tbl_StaffTraining(CollegeEmisNumber,CampusEmisnumber,SurveyYear,IDnumber,CourseName,CourseHours,Serviceprovider)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & gYear & ",'" & safesql(vedid) & "','" & safesql(CStr(coursename)) & "'," & Val(coursehours) & ",'" & safesql(CStr(serviceprovider)) & "')")
                End With
            End If

        Next

    End Sub
    ''' <summary>
    ''' Places the training rows for this college, campus, year and ID into grid rows from 26
    ''' downward, in the order the query returns them. These are the same filters the save uses for
    ''' its delete.
    ''' </summary>
    Private Sub GetStaffTrainingInformation(ByRef vedid As String)
        'declares a class level recordset
        Dim counter As Short
        rs = New ADODB.Recordset
        counter = 26

        rs.Open("SELECT tbl_StaffTraining.CollegeEmisNumber, tbl_StaffTraining.CampusEmisNumber, " & _
            " tbl_StaffTraining.SurveyYear, tbl_StaffTraining.IDnumber, " & _
            " tbl_StaffTraining.CourseName, tbl_StaffTraining.CourseHours, " & _
            " tbl_StaffTraining.Serviceprovider " & _
            "from tbl_Stafftraining Where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and IDnumber = '" & safesql(vedid) & "'", cn)

        Do Until rs.EOF = True
            gridgeneral.SetText(2, counter, rs.Fields("coursename").Value)
            gridgeneral.SetText(5, counter, rs.Fields("coursehours").Value)
            gridgeneral.SetText(7, counter, rs.Fields("serviceprovider").Value)
            rs.MoveNext()
            counter += 1
        Loop
        rs.Close()

    End Sub
    ''' <summary>
    ''' Runs every check and does not stop at the first failure, so all missing fields are
    ''' highlighted at once. Each check colours its cell yellow when missing and white otherwise. It
    ''' returns False if any check failed. There is no declared return type, so the result is an
    ''' Object holding a Boolean.
    ''' </summary>
    Private Function EducatorRequiredFields()
        EducatorRequiredFields = True
        Dim initials = Nothing
        Dim Town = Nothing
        Dim Surname = Nothing
        Dim disability = Nothing
        Dim remunerationcode = Nothing
        Dim citizenstatus = Nothing
        Dim siteType = Nothing
        Dim StaffCategory = Nothing
        Dim dateofbirth = Nothing
        With gridgeneral
            'check if the initials are null
            initials = Nothing
            .GetText(4, 5, initials)
            .Col = 4 : .Row = 5
            ' Initials, surname and title fail when they are Nothing or an empty string.
            If initials Is Nothing = True OrElse initials = String.Empty = True Then
                .BackColor = Color.Yellow
                EducatorRequiredFields = False
            Else
                .BackColor = Color.White
            End If
            Surname = Nothing
            .GetText(8, 5, Surname)
            .Col = 8 : .Row = 5
            If Surname Is Nothing = True OrElse Surname = String.Empty = True Then
                .BackColor = Color.Yellow
                EducatorRequiredFields = False
            Else
                .BackColor = Color.White
            End If
            Dim Title = vbNullString
            .GetText(2, 5, Title)
            .Col = 2 : .Row = 5
            If Title Is Nothing = True OrElse Title = String.Empty = True Then
                .BackColor = Color.Yellow
                EducatorRequiredFields = False
            Else
                .BackColor = Color.White
            End If
            citizenstatus = Nothing
            .GetText(4, 9, citizenstatus)
            .Col = 4 : .Row = 8
            ' Trim turns Nothing into an empty string, so a missing cell and a blank one both
            ' fail. For example, "  " trims to "" and is highlighted.
            If Trim(citizenstatus) Is Nothing = False AndAlso String.IsNullOrEmpty(Trim(citizenstatus)) = True Then
                .BackColor = Color.Yellow
                EducatorRequiredFields = False
            Else
                .BackColor = Color.White
            End If
            siteType = Nothing
            .GetText(9, 3, siteType)
            .Col = 9 : .Row = 3
            If Trim(siteType) Is Nothing = False AndAlso String.IsNullOrEmpty(Trim(siteType)) = True Then
                .BackColor = Color.Yellow
                EducatorRequiredFields = False
            Else
                .BackColor = Color.White
            End If
            StaffCategory = Nothing
            .GetText(9, 4, StaffCategory)
            .Col = 9 : .Row = 4
            ' Staff category and town fail only when GetText returned Nothing; an empty string
            ' passes.
            If StaffCategory Is Nothing = True Then
                .BackColor = Color.Yellow
                EducatorRequiredFields = False
            Else
                .BackColor = Color.White
            End If
            dateofbirth = Nothing
            .GetText(2, 13, dateofbirth)
            .Col = 2 : .Row = 11
            If Trim(dateofbirth) Is Nothing = False AndAlso String.IsNullOrEmpty(Trim(dateofbirth)) = True Then
                .BackColor = Color.Yellow
                EducatorRequiredFields = False
            Else
                .BackColor = Color.White
            End If
            Town = Nothing
            .GetText(9, 7, Town)
            .Col = 9 : .Row = 7
            If Town Is Nothing = True Then
                .BackColor = Color.Yellow
                EducatorRequiredFields = False
            Else
                .BackColor = Color.White
            End If
            remunerationcode = Nothing
            .GetText(9, 22, remunerationcode)
            .Col = 9 : .Row = 21
            ' Remuneration and disability go through Val, so an empty, non-numeric or "0" cell
            ' gives 0 and is highlighted. For example, "2" passes.
            If Val(remunerationcode) = 0 Then
                .BackColor = Color.Yellow
                EducatorRequiredFields = False
            Else
                .BackColor = Color.White
            End If
            disability = Nothing
            .GetText(9, 16, disability)
            .Col = 9 : .Row = 16
            If Val(disability) = 0 Then
                .BackColor = Color.Yellow
                EducatorRequiredFields = False
            Else
                .BackColor = Color.White
            End If
        End With
    End Function

    ''' <summary>
    ''' Unhides the two header rows only for the duration of PrintGrid, then hides them again so the
    ''' screen layout is unchanged.
    ''' </summary>
    Sub PrintAll(ByVal val As Short)
        Dim gRow As Short

        For gRow = 1 To 2
            gridgeneral.Row = gRow
            gridgeneral.RowHidden = False
        Next
        PrintGrid(gridgeneral)
        For gRow = 1 To 2
            gridgeneral.Row = gRow
            gridgeneral.RowHidden = True
        Next


    End Sub

    ''' <summary>
    ''' closingFlag True means closing this form ends the application. The navigation handlers clear
    ''' the flag around their own Me.Close, so moving between forms does not exit.
    ''' </summary>
    Private Sub frmEducatorData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Shut down the application.
        If closingFlag = True Then
            Application.Exit()
        End If

    End Sub

    ''' <summary>
    ''' Any key marks the Save button yellow as unsaved. The citizen status in cell (4,9) decides
    ''' which ID cell is editable. With status 1, (2,10) is unlocked and (5,10) is locked and
    ''' cleared. Any other status does the reverse. Only one ID cell therefore holds a value,
    ''' matching the cell the save reads.
    ''' </summary>
    Private Sub gridgeneral_KeyUpEvent(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_KeyUpEvent) Handles gridgeneral.KeyUpEvent
        Dim idtype = Nothing
        cmdSave.BackColor = Color.Yellow
        With gridgeneral
            .GetText(4, 9, idtype)

            If idtype = 1 Then
                .Row = 10 : .Col = 2
                .Lock = False
                .Row = 10 : .Col = 5
                .Lock = True
                .SetText(5, 10, "")
            Else
                .Row = 10 : .Col = 2
                .Lock = True
                .SetText(2, 10, "") 'cell 2.10
                .Row = 10 : .Col = 5
                .Lock = False
            End If
        End With
    End Sub


End Class
