''' <summary>
''' Lists the staff of the current college and campus in a spreadsheet grid and opens the data,
''' qualification and teaching forms for the chosen person. GetEducators fills the grid from
''' tbl_staffdetail, with the ID number in column 2. SelectedIdNum reads that column from the active
''' row, and most buttons treat a result of "0" as no selection. The shared field vIDNumber carries
''' the chosen ID between the click handlers, the grid click event and the survey print loop, and it
''' is reset to 0 after an ID update and after printing. The navigation buttons clear closingFlag
''' before closing this form, so the FormClosing handler does not end the application.
''' </summary>
Public Class frmSelectEducator
    ''' <summary>
    ''' Shared recordset: GetEducators uses it for the count query and testEducatorID uses it for
    ''' the ID lookup.
    ''' </summary>
    Dim rs As ADODB.Recordset
    Dim vcol As Int16
    Dim vSchoolCode As Double, VSchoolName As String
    Dim vprov As Int16
    ''' <summary>
    ''' Both are untyped Object fields. veducator is set only by the grid click handler and supplies
    ''' the name shown in the ID-update prompt.
    ''' </summary>
    Dim veducator, vIDNumber
    Dim printFlag As Boolean

    Public Property PrintProperty() As Boolean
        Get
            Return printFlag
        End Get
        Set(ByVal value As Boolean)

            printFlag = value
        End Set
    End Property

    Public Sub frmSelectEducator_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.Text = Formcaption("Staff List")
        ' The connection is opened here, before GetEducators runs its queries through cn.
        OpenCon()


        vcol = 1
        vIDNumber = 0

        GetEducators()
        vIDNumber = 0

    End Sub

    ''' <summary>
    ''' An empty entry or a cancelled prompt stops with a message. Otherwise frmEducatorData opens
    ''' in Edit mode if the ID already exists and in New mode if it does not, with the college EMIS
    ''' in both cases. This form stays visible.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click
        Dim vEduid As String = InputBox("Please enter the ID number of the Staff Member", "")
        If vEduid Is Nothing OrElse String.IsNullOrEmpty(vEduid) Then

            UserMessage("You must enter an ID number to continue")
        Else
            ' testEducatorID searches every row of tbl_staffdetail whatever its college number. An
            ' ID removed from this campus or held by another college therefore still opens in Edit
            ' mode.
            If testEducatorID(vEduid) = False Then
                With frmEducatorData
                    .EducatorId = vEduid
                    .EmisNumber = gCollegeEMIS
                    .FormMode = "New"
                End With
                frmEducatorData.Show()


            Else
                With frmEducatorData
                    .EducatorId = vEduid
                    .EmisNumber = gCollegeEMIS
                    .FormMode = "Edit"

                End With
                frmEducatorData.Show()
            End If
        End If

    End Sub


    ''' <summary>
    ''' The selected ID is compared with "0" as a string, so the integer 0 returned by SelectedIdNum
    ''' counts as no selection. The form is hidden rather than closed, so FormClosing does not run.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        vIDNumber = SelectedIdNum()
        If String.Compare(vIDNumber, "0") <> 0 Then
            With frmEducatorData
                .EducatorId = vIDNumber

                .FormMode = "Edit"
                .EmisNumber = gCollegeEMIS
                .Show()
            End With
            Me.Hide()
        Else
            UserMessage("Please select a staff member to continue")
        End If
    End Sub

    ''' <summary>
    ''' Removal does not delete the staff row. It sets CollegeEmisNumber to 0, and because the grid
    ''' query filters on the current college, the person drops out of the list. Their records in
    ''' other tables stay under the same ID.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim mssg As String
        Try

            vIDNumber = SelectedIdNum()


            If vIDNumber.ToString = "0" Then
                mssg = "Please select a staff member to remove from this campus"
                UserMessage(mssg)
                Exit Sub
            End If
            mssg = "Are you sure you want to remove " & vIDNumber & " from this campus?"
            If UserQuestion(mssg) = False Then
                Exit Sub
            End If
            ' After the update the grid is rebuilt, so the removed row disappears at once.
            cn.Execute("Update tbl_staffdetail set CollegeEmisNumber = 0 where IDNumber ='" & safesql(CStr(vIDNumber)) & "'")
            vIDNumber = ""
            GetEducators()

        Catch ex As Exception
            mssg = "Delete Function"
            ErrorMessage(mssg, Err.Description, " cmddelete Educator", Err.Number)

        End Try
    End Sub

    ''' <summary>
    ''' Opens the teaching form for the selected ID and leaves this list visible. cmdLoad2 and
    ''' cmdStaffteaching follow the same pattern with their own forms.
    ''' </summary>
    Private Sub cmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoad.Click
        vIDNumber = SelectedIdNum()

        If CStr(vIDNumber) <> "0" Then

            With frmEducatorTeaching

                .EducatorId = vIDNumber

                .Show()
            End With
        Else
            UserMessage("Please select a staff member to continue")
        End If

    End Sub


    Private Sub cmdLoad2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoad2.Click
        vIDNumber = SelectedIdNum()
        If CStr(vIDNumber) <> "0" Then

            With frmEducatorTeaching2
                .EducatorId = vIDNumber

                .Show()
            End With
        Else
            UserMessage("Please select a staff member to continue")
        End If
    End Sub


    ''' <summary>
    ''' closingFlag is cleared before Close, so FormClosing_1 does not end the application. It is
    ''' set back to True once this form has closed.
    ''' </summary>
    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        closingFlag = False
        frmMainMenu.EditMode = "Edit"
        frmMainMenu.Show()
        Me.Close()
        closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        ' studentFlag decides which page counts as the previous one.
        If studentFlag = True Then

            frmAnnexure4.Show()
        Else
            frmPage4.Show()
        End If
        Me.Close()
        closingFlag = True
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            PrintAll()
        Catch ex As Exception
            ErrorMessage("frmSelectEducator", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the teaching buttons, this one hides the list while the qualifications form is open.
    ''' </summary>
    Private Sub cmdSpecialisation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpecialisation.Click
        vIDNumber = SelectedIdNum()
        If CStr(vIDNumber) <> "0" Then

            With frmLecQualifications1
                .EducatorId = vIDNumber

                .Show()
                Me.Hide()
            End With
        Else
            UserMessage("Please select a staff member to continue")
        End If

    End Sub

    Private Sub cmdStaffteaching_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStaffteaching.Click
        vIDNumber = SelectedIdNum()
        If CStr(vIDNumber) <> "0" Then

            With frmEducatorTeaching1
                .EducatorId = vIDNumber

                .Show()
            End With
        Else
            UserMessage("Please select a staff member to continue")
        End If

    End Sub
    ''' <summary>
    ''' Renames a staff member's ID across seven tables. The prompt names the person from veducator,
    ''' which comes from the last clicked grid row.
    ''' </summary>
    Private Sub cmdUpdateID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateID.Click
        Dim vEduid As String
        vIDNumber = SelectedIdNum()
        If (vIDNumber IsNot Nothing AndAlso String.IsNullOrEmpty(vIDNumber)) Or CStr(vIDNumber) = "0" Then
            UserMessage("You must select a staff member to continue.")

        Else
            vEduid = InputBox("Enter the correct ID number for " & veducator, "Staff member: " & vIDNumber, "")
            If vEduid Is Nothing OrElse Not String.IsNullOrEmpty(vEduid) Then
                ' The statements are kept or undone together, so no table keeps the new ID while
                ' another keeps the old one. Every table is matched on the ID in all survey years,
                ' so no earlier year's rows are left under the old ID, and each row keeps its year.
                cn.BeginTrans()
                Try
                    cn.Execute("update tbl_lecturercontactmonth set Idnumber = '" & safesql(vEduid) & "' WHERE IDNumber = '" & safesql(vIDNumber) & "'")
                    cn.Execute("update tbl_lecturerqualificationsubject set Idnumber = '" & safesql(vEduid) & "' WHERE IDNumber = '" & safesql(vIDNumber) & "'")
                    cn.Execute("update  tbl_lecturerteachingfields set Idnumber = '" & safesql(vEduid) & "' WHERE IDNumber = '" & safesql(vIDNumber) & "'")
                    cn.Execute("update  tbl_lecturerteachingsubject set Idnumber = '" & safesql(vEduid) & "' WHERE IDNumber = '" & safesql(vIDNumber) & "'")
                    cn.Execute("update  tbl_staffdetail set Idnumber = '" & safesql(vEduid) & "' WHERE IDNumber = '" & safesql(vIDNumber) & "'")
                    cn.Execute("update  tbl_staffqualificationtype set Idnumber = '" & safesql(vEduid) & "' WHERE IDNumber = '" & safesql(vIDNumber) & "'")
                    cn.Execute("update tbl_stafftraining set Idnumber = '" & safesql(vEduid) & "' WHERE IDNumber = '" & safesql(vIDNumber) & "'")
                    ' The commit runs only after all seven updates succeed.
                    cn.CommitTrans()
                Catch ex As Exception
                    ' Any failed update undoes the earlier ones before the error is shown. The
                    ' grid is still refreshed afterwards.
                    cn.RollbackTrans()
                    ErrorMessage("frmSelectEducator", Err.Description, "Update ID", Err.Number)
                End Try

            Else
                UserMessage("You have not entered a new ID number for the staff member")

            End If
            ' The grid is reloaded so the row shows the new ID, and the stale selection is
            ' cleared.
            vIDNumber = 0
            GetEducators()
        End If
    End Sub

    ''' <summary>
    ''' Reads column 2 of the active grid row. A missing or empty cell becomes the integer 0, and
    ''' any other text is returned as it stands. Callers convert the result with CStr, so 0 becomes
    ''' "0". For example, clicking a blank row below the list returns 0 and produces the "select a
    ''' staff member" message.
    ''' </summary>
    Private Function SelectedIdNum() As Object
        Dim vrow As Int16, vSelectedId As Object = Nothing
        vrow = gridEducator.ActiveRow
        gridEducator.GetText(2, vrow, vSelectedId)
        If vSelectedId Is Nothing Then
            vSelectedId = 0
        Else
            If vSelectedId Is Nothing OrElse String.IsNullOrEmpty(vSelectedId) Then
                vSelectedId = 0
            End If
        End If
        Return vSelectedId
    End Function
    ''' <summary>
    ''' Clears the grid, counts the matching staff to size it, then reopens the same query in
    ''' surname order and writes one row per person. For example, three staff give MaxRows 3, and
    ''' rows 1 to 3 hold "Surname  Initials" with two spaces, then the ID, Persal number and
    ''' employee number.
    ''' </summary>
    Public Sub GetEducators()
        Dim trow As Int16, count As Integer
        Dim vname As Object
        Dim rs2 As ADODB.Recordset

        Try
            ' Clears columns 1 to 4 of the first 100 rows, keeping formatting. The MaxRows value
            ' set below then limits the grid to the new count.
            gridEducator.ClearRange(1, 1, 4, 100, True)
            trow = 1

            rs = New ADODB.Recordset
            rs2 = New ADODB.Recordset
            ' A static cursor is needed for RecordCount to give the real row count, which sizes
            ' the grid.
            rs.Open("Select IDNumber,Initials,Surname,PersalNo,employeenumber from tbl_staffdetail where collegeEmisNumber =" & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " order by surname", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            ' The count shown in txtNumber is also the row count that the print-all loop walks
            ' through.
            txtNumber.Text = rs.RecordCount
            count = 0

            ' A count that parses as an integer becomes the row count, so zero staff gives zero
            ' rows. Text that does not parse leaves a single row.
            If Integer.TryParse(txtNumber.Text, count) Then
                gridEducator.MaxRows = txtNumber.Text
            Else
                gridEducator.MaxRows = 1
            End If


            rs.Close()
            ' A second recordset runs the same query, so the rows are written in the order the
            ' count was taken.
            rs2.Open("Select IDNumber,Initials,Surname,PersalNo,employeenumber from tbl_staffdetail where collegeEmisNumber =" & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " order by surname", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            While rs2.EOF = False

                vname = rs2.Fields("Surname").Value & "  " & rs2.Fields("Initials").Value
                gridEducator.SetText(1, trow, vname)
                gridEducator.SetText(2, trow, rs2.Fields("IDnumber").Value)
                gridEducator.SetText(3, trow, rs2.Fields("PersalNo").Value)
                gridEducator.SetText(4, trow, rs2.Fields("employeenumber").Value)
                ' Each written row is unhidden, in case an earlier load hid it.
                gridEducator.Row = trow
                gridEducator.RowHidden = False
                rs2.MoveNext()

                trow = trow + 1

            End While
        Catch ex As Exception
            ErrorMessage("frmSelectSchool", Err.Description, "Load Schools Routine", Err.Number)
        End Try

    End Sub

    ''' <summary>
    ''' Clicks on row 0, the header, are ignored. Otherwise the clicked row's ID and name are
    ''' stored, and single-person survey printing uses that stored ID directly.
    ''' </summary>
    Private Sub gridEducator_ClickEvent(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_ClickEvent) Handles gridEducator.ClickEvent
        If e.row <> 0 Then
            gridEducator.GetText(2, e.row, vIDNumber)
            gridEducator.GetText(1, e.row, veducator)


        End If

    End Sub

    ''' <summary>
    ''' Returns True when at least one tbl_staffdetail row has this ID, with no college or campus
    ''' filter. It reuses the shared rs and closes it before returning.
    ''' </summary>
    Private Function testEducatorID(ByRef vedid As String) As Boolean
        testEducatorID = False
        rs = New ADODB.Recordset
        rs.Open("select idnumber from tbl_staffdetail where idnumber = '" & safesql(vedid) & "'", cn)
        If rs.EOF = False Then
            testEducatorID = True
        End If
        rs.Close()
    End Function
    ''' <summary>
    ''' A new PrinterSettings object starts out pointing at the default printer, so its name is the
    ''' default printer's name. If reading it throws, the function returns an empty string.
    ''' </summary>
    Public Function DefaultPrinterName() As String
        Dim oPS As New System.Drawing.Printing.PrinterSettings
        Try
            DefaultPrinterName = oPS.PrinterName
        Catch ex As System.Exception
            DefaultPrinterName = ""
        Finally
            oPS = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Refuses to print when any listed software printer's name begins with the default printer's
    ''' name. For example, a default of "Adobe PDF" matches both "Adobe PDF Converter" and "Adobe
    ''' PDF".
    ''' </summary>
    Private Sub cmdPrintSurvey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintSurvey.Click

        Dim strDefaultPrinter As String = DefaultPrinterName()

        Dim list As New ArrayList

        list.Add("Microsoft XPS Document Writer")
        list.Add("Send To OneNote")
        list.Add("Fax")
        list.Add("Adobe PDF Converter")
        list.Add("Microsoft Office Document Image Writer")
        list.Add("PDF-Xchange")
        list.Add("Solid PDF Creater")
        list.Add("Text Documents")
        list.Add("Adobe PDF")

        For i = 0 To list.Count - 1

            If list(i).ToString.StartsWith(strDefaultPrinter) Then

                MessageBox.Show("Print full survey does not print on electronic doucuments. Please change your default printer and print on paper", "Print")
                Exit Sub
            End If

        Next
        Try

            ' Unchecked prints one person, using vIDNumber as last set by a grid click or a
            ' button. A value of "0" skips printing without any message.
            If chAll.CheckState = CheckState.Unchecked Then

                If CStr(vIDNumber) <> "0" Then

                    ' Each form is loaded by calling its Load handler directly with this button's
                    ' sender and arguments, then printed. The EMIS passed here is the campus
                    ' number, whereas Add and Edit pass the college number.
                    With frmEducatorData
                        .EducatorId = vIDNumber
                        .FormMode = "Edit"
                        .EmisNumber = gCampusEMIS
                        .frmEducatorData_Load(sender, e)
                    End With

                    With frmEducatorData
                        .PrintAll(2)
                    End With
                    With frmLecQualifications1
                        .EducatorId = vIDNumber
                        .frmLecQualifications1_Load(sender, e)
                        .PrintAll(2)
                    End With
                    With frmLecQualifications2
                        .EducatorId = vIDNumber
                        .frmLecQualifications2_Load(sender, e)
                        .PrintAll(2)
                    End With
                    With frmEducatorTeaching1
                        .EducatorId = vIDNumber
                        .frmEducatorTeaching1_Load(sender, e)
                        .PrintAll(2)

                    End With
                    ' frmEducatorTeaching's PrintAll is called with no argument, unlike the other
                    ' five forms.
                    With frmEducatorTeaching
                        .EducatorId = vIDNumber
                        .frmEducatorTeaching_Load(sender, e)
                        .PrintAll()

                    End With
                    With frmEducatorTeaching2
                        .EducatorId = vIDNumber
                        .frmEducatorTeaching2_Load(sender, e)
                        .PrintAll(2)
                    End With
                    ' All six forms are closed after printing, so each person's data is loaded
                    ' fresh on the next run.
                    frmEducatorData.Close()
                    frmLecQualifications1.Close()
                    frmLecQualifications2.Close()
                    frmEducatorTeaching1.Close()
                    frmEducatorTeaching.Close()
                    frmEducatorTeaching2.Close()


                End If

            ElseIf chAll.CheckState = CheckState.Checked Then

                ' Checked walks grid rows 1 to the staff count held in txtNumber. vIDNumber is
                ' cleared before each read so that an unread cell cannot carry over the previous
                ' person's ID.
                For row As Integer = 1 To Val(txtNumber.Text)
                    vIDNumber = Nothing
                    gridEducator.GetText(2, row, vIDNumber)
                    If CStr(vIDNumber) <> "0" Then
                        With frmEducatorData
                            .EducatorId = vIDNumber
                            .FormMode = "Edit"
                            .EmisNumber = gCampusEMIS
                            .frmEducatorData_Load(sender, e)
                        End With

                        With frmEducatorData

                            .PrintAll(2)

                        End With
                        With frmLecQualifications1
                            .EducatorId = vIDNumber
                            .frmLecQualifications1_Load(sender, e)
                            .PrintAll(2)

                        End With
                        With frmLecQualifications2
                            .EducatorId = vIDNumber
                            .frmLecQualifications2_Load(sender, e)
                            .PrintAll(2)
                        End With
                        With frmEducatorTeaching1
                            .EducatorId = vIDNumber
                            .frmEducatorTeaching1_Load(sender, e)
                            .PrintAll(2)

                        End With
                        With frmEducatorTeaching
                            .EducatorId = vIDNumber
                            .frmEducatorTeaching_Load(sender, e)
                            .PrintAll()

                        End With
                        With frmEducatorTeaching2
                            .EducatorId = vIDNumber
                            .frmEducatorTeaching2_Load(sender, e)
                            .PrintAll(2)
                        End With
                        frmEducatorData.Close()
                        frmLecQualifications1.Close()
                        frmLecQualifications2.Close()
                        frmEducatorTeaching1.Close()
                        frmEducatorTeaching.Close()
                        frmEducatorTeaching2.Close()

                    End If
                Next

            Else
                ' This branch is reached only when the check box is neither checked nor unchecked.
                UserMessage("Please select a staff member to continue")
            End If
            ' After printing, the selection is cleared and the check box is reset, so the next
            ' print defaults to a single person.
            vIDNumber = 0
            chAll.CheckState = CheckState.Unchecked
        Catch ex As Exception
            ErrorMessage("frmselecteducator", Err.Description, "Print Routine", Err.Number)

        End Try


    End Sub

    ''' <summary>
    ''' Prints the staff grid itself and serves the plain Print button.
    ''' </summary>
    Sub PrintAll()
        gridEducator.PrintSheet(True)
    End Sub

    Private Sub frmSelectEducator_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Ends the whole application when this form closes while closingFlag is True. The navigation
    ''' buttons clear the flag first so that only a direct close exits.
    ''' </summary>
    Private Sub frmSelectEducator_FormClosing_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If closingFlag = True Then
            Application.Exit()
        End If


    End Sub
End Class
