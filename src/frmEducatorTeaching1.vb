' Edits the subjects a staff member is qualified to teach, kept in a spreadsheet grid whose data
' lines are rows 4 to 18, with the subject text in column 2, teaching experience in column 3,
' training years in column 4 and the subject code in column 5. On load the grid is filled from
' tbl_LecturerQualificationSubject joined to lst_Subject for the current college, campus, survey
' year and ID number. Subjects are found by a search or a programme option button, listed in
' cboSubject, and the chosen one goes into the first empty line. Saving deletes every stored row
' for this person and reinserts each grid line that has a code. EducatorId must be set before the
' form loads, and the navigation buttons clear the shared closingFlag around Me.Close so the
' closing handler does not end the application.
Option Strict Off
Option Explicit On

Imports ADODB
Imports Microsoft.VisualBasic.Compatibility

Public Class frmEducatorTeaching1

    ''' <summary>
    ''' Shared by LoadSubjects, GetQualifiedSubjects and GetsubjectCode, each of which replaces it
    ''' with a new Recordset and closes it before returning.
    ''' </summary>
    Dim rs As Recordset
    Dim vedid As String
    ''' <summary>
    ''' Rows 1 and 2 get title texts (campus EMIS number and staff ID, then a caption) and are
    ''' hidden on screen; PrintAll shows them only while printing. vedid must already be set through
    ''' EducatorId.
    ''' </summary>
    Public Sub frmEducatorTeaching1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SetHeadingFor428()
        Dim i As Short


        Try
            Me.Text = modGeneral.Formcaption(("Staff Details")) & "-  ID number: " & vedid
            gridSubjects.SetText(1, 1, "Campus EMIS NUMBER: " & modGeneral.gCampusEMIS & " Staff ID: " & vedid)
            gridSubjects.SetText(1, 2, "Lecturer Teaching Details")
            GetQualifiedSubjects()
            For i = 1 To 2
                gridSubjects.Row = i
                gridSubjects.RowHidden = True
            Next

            gridSubjects.Height = 334

        Catch ex As Exception
            ErrorMessage("frmEducatorTeaching1", Err.Description, "Load Routine", Err.Number)
        End Try

    End Sub
    ''' <summary>
    ''' Write-only, so the value only flows in; it is used by the caption, the load query and the
    ''' delete and insert statements.
    ''' </summary>
    Public WriteOnly Property EducatorId() As String
        Set(ByVal Value As String)
            vedid = Value
        End Set
    End Property
    Private Sub cboSubject_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboSubject.SelectedIndexChanged
        Dim subjectC As Object
        Dim i As Short
        Dim vsubjectcode As String

        cboSubject.BackColor = System.Drawing.Color.White
        ' Clearing the items resets the selection to -1 and raises this event, so the handler
        ' stops here.
        If cboSubject.SelectedIndex = -1 Then Exit Sub

        ' The list item data holds the subject id, which is turned into a subject code and
        ' compared against column 5 to block duplicates.
        If Not SubjectExists(GetsubjectCode(VB6.GetItemData(cboSubject, cboSubject.SelectedIndex))) Then
            ' Only the 15 data lines are searched; if all are filled, nothing is added and no
            ' message is shown.
            For i = 4 To 18
                subjectC = Nothing

                gridSubjects.GetText(2, i, subjectC)
                If String.IsNullOrEmpty(subjectC) Then
                    gridSubjects.SetText(2, i, cboSubject.SelectedItem.ToString)
                    cmdSave.BackColor = System.Drawing.Color.Yellow
                    vsubjectcode = GetsubjectCode(VB6.GetItemData(cboSubject, cboSubject.SelectedIndex))

                    gridSubjects.SetText(5, i, vsubjectcode)
                    Exit For
                End If
            Next
        Else
            UserMessage("The subject you have selected has already been assigned as a subject.")
        End If
        txtsearch.Focus()
        txtsearch.Text = ""


    End Sub

    ''' <summary>
    ''' Returns True on the first line whose column 5 text equals the code; if no line matches, the
    ''' function falls through and returns False.
    ''' </summary>
    Private Function SubjectExists(ByVal subjectCode As Object) As Boolean
        Dim i As Short
        Dim subjectC As Object
        For i = 4 To 18
            subjectC = Nothing

            gridSubjects.GetText(5, i, subjectC)
            If CStr(subjectC) = subjectCode Then Return True
        Next
    End Function
    Private Sub cboSubject_DropDown(sender As System.Object, e As System.EventArgs) Handles cboSubject.DropDown
        cboSubject.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Every key is turned into character 0 and marked handled, so nothing can be typed and a
    ''' subject can only be picked from the list.
    ''' </summary>
    Private Sub cboSubject_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSubject.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = 0
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub cmdAddSubject_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddSubject.Click
        frmAddSubjects.Show()
    End Sub

    Private Sub cmdForward_Click(sender As System.Object, e As System.EventArgs) Handles cmdForward.Click
        closingFlag = False
        ' The page only moves on when CheckSaveButton returns True; otherwise it stays open.
        If CheckSaveButton(cmdSave, Me) Then
            frmEducatorTeaching.EducatorId = vedid
            frmEducatorTeaching.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdGo_Click(sender As System.Object, e As System.EventArgs) Handles cmdGo.Click
        OpenCon()
        Dim rsSearch As New Recordset()

        ' A code search matches codes that start with the text, while a name search matches
        ' descriptions that contain it anywhere.
        If optCode.Checked Then 'code
            rsSearch.Open("Select subjectCode,subjectid,description,programme from lst_Subject where subjectcode like  '" & safesql(txtsearch.Text) & "%'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        Else 'name
            rsSearch.Open("Select subjectCode,subjectid,description,programme from lst_Subject where description like  '%" & safesql(txtsearch.Text) & "%'", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        End If
        cboSubject.Items.Clear()
        If rsSearch.EOF Then
            UserMessage("The subject could not be located")
        Else


            Do While rsSearch.EOF = False
                ' Each item shows code, description and programme, and carries the subject id as
                ' item data for GetsubjectCode.
                cboSubject.Items.Add(New VB6.ListBoxItem(rsSearch.Fields("subjectcode").Value & " " & rsSearch.Fields("description").Value & " " & rsSearch.Fields("programme").Value, CInt(rsSearch.Fields("subjectid").Value)))
                rsSearch.MoveNext()
            Loop
            ' Selecting the first match raises SelectedIndexChanged, so it is added to the grid at
            ' once unless its code is already there.
            cboSubject.SelectedIndex = 0
            cboSubject.BackColor = System.Drawing.Color.Yellow
        End If
        rsSearch.Close()

    End Sub

    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        closingFlag = False
        frmLecQualifications2.EducatorId = vedid
        frmLecQualifications2.Show()
        Me.Close()
        closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        frmSelectEducator.Show()
        Me.Close()
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            PrintAll(1)
        Catch ex As Exception
            ErrorMessage("frmEducatorTeaching1", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub

    Private Sub cmdRemove_Click(sender As System.Object, e As System.EventArgs) Handles cmdRemove.Click
        'deletes a specific line from the grid
        Dim intCtr As Short


        ' The user types a line number 1 to 15 that counts the data lines, not the grid rows.
        If String.IsNullOrEmpty(txtRow.Text) Or _
           Val(txtRow.Text) < 1 Or _
           Val(txtRow.Text) > 15 Then
            UserMessage("Please enter a grid line number between 1 and 15 to remove.")
            Exit Sub
        End If
        intCtr = Val(txtRow.Text) + 3
        ' Clears columns 2 to 5, including the code, so SaveQualifiedSubjects skips this row and
        ' the subject is dropped from the table on save.
        gridSubjects.ClearRange(2, intCtr, 5, intCtr, True)
        cmdSave.BackColor = System.Drawing.Color.Yellow
        cmdRemove.BackColor = System.Drawing.SystemColors.Control
        txtRow.Text = ""
    End Sub

    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Try
            SaveQualifiedSubjects()
            ' The yellow save button marks unsaved changes; it is reset only when saving did not
            ' throw.
            cmdSave.BackColor = System.Drawing.SystemColors.Control

        Catch ex As Exception
            ErrorMessage("frmEducatrorTeaching1", Err.Description, "Save Routine", Err.Number)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the subjects whose programme equals subjectType exactly, so the option button captions
    ''' must match the programme values in lst_subject.
    ''' </summary>
    Sub LoadSubjects(ByVal subjectType As String)
        OpenCon()
        cboSubject.Items.Clear()
        rs = New Recordset
        rs.Open("Select * from lst_subject where programme = '" & subjectType & "' order by programme,description", cn)
        Do While rs.EOF = False

            cboSubject.Items.Add(New VB6.ListBoxItem(rs.Fields("subjectcode").Value & " " & rs.Fields("description").Value & " " & rs.Fields("programme").Value, CInt(rs.Fields("subjectid").Value)))

            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    ''' <summary>
    ''' Any key in the grid, including edits to the experience and training columns, marks the page
    ''' as unsaved.
    ''' </summary>
    Private Sub gridSubjects_KeyDownEvent(sender As System.Object, e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridSubjects.KeyDownEvent
        cmdSave.BackColor = System.Drawing.Color.Yellow

    End Sub


    Private Sub optNCV_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optNCV.CheckedChanged
        If sender.Checked Then
            LoadSubjects(optNCV.Text)
        End If
    End Sub

    Private Sub optNSC_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optNSC.CheckedChanged
        If sender.Checked Then
            LoadSubjects(optNSC.Text)
            txtsearch.Text = ""
        End If
    End Sub

    Private Sub optReport191_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optReport191.CheckedChanged
        If sender.Checked Then
            LoadSubjects(optReport191.Text)
            txtsearch.Text = ""
        End If
    End Sub

    Private Sub txtRow_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtRow.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Codes of 30 and below, such as backspace, pass through; any other key that is not a
        ' digit 0 to 9 (codes 48 to 57) is dropped.
        If KeyAscii > 30 Then
            If KeyAscii < 48 Or KeyAscii > 57 Then
                KeyAscii = 0
            End If
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub SaveQualifiedSubjects()
        'saves the gridsubject to the tbl_LecturerQualificationSudject
        Dim i As Short
        Dim vsubjectcode As Object
        Dim vTeachingExp As Integer
        Dim vTrainingyears As Integer

        'delete existing rows
        cn.Execute("Delete * from tbl_LecturerQualificationSubject  where collegeemisnumber = " & modGeneral.gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and IDnumber = '" & Replace(vedid, "'", "''") & "'")
        ' Runs to MaxRows rather than row 18, and rows without a code in column 5 are skipped.
        For i = 4 To gridSubjects.MaxRows
            ' Reset each pass so an empty cell that GetInteger does not fill gives 0 rather than
            ' the previous row's value.
            vTeachingExp = 0 : vTrainingyears = 0
            gridSubjects.GetInteger(3, i, vTeachingExp)
            gridSubjects.GetInteger(4, i, vTrainingyears)
            vsubjectcode = Nothing
            gridSubjects.GetText(5, i, vsubjectcode)
            If Not String.IsNullOrEmpty(vsubjectcode) Then 'insert
                cn.Execute("Insert into tbl_LecturerQualificationSubject(CollegeEmisNumber,CampusEmisnumber,SurveyYear,IDnumber,SubjectCode,TeachingExperience,TrainingYears)VALUES(" & modGeneral.gCollegeEMIS & "," & gCampusEMIS & "," & gYear & ",'" & Replace(vedid, "'", "''") & "','" & Replace(CStr(vsubjectcode), "'", "''") & "'," & Val(vTeachingExp) & "," & Val(vTrainingyears) & ")")
            End If
        Next
    End Sub

    Private Sub GetQualifiedSubjects()
        rs = New Recordset
        Dim i As Short = 1
        Dim vSubjectCode As String
        Dim vsubjectName As String
        Dim vTeachingExp As Integer
        Dim vTrainingyears As Integer
        rs.Open("SELECT tbl_LecturerQualificationSubject.CollegeEmisNumber, tbl_LecturerQualificationSubject.CampusEmisNumber, " & _
                " tbl_LecturerQualificationSubject.SurveyYear, tbl_LecturerQualificationSubject.IDnumber, " & _
                " tbl_LecturerQualificationSubject.SubjectCode, " & _
                " tbl_LecturerQualificationSubject.TeachingExperience, tbl_LecturerQualificationSubject.TrainingYears, " & _
                " lst_Subject.Description,lst_Subject.programme FROM lst_Subject " & _
                " INNER JOIN tbl_LecturerQualificationSubject ON lst_Subject.SubjectCode = tbl_LecturerQualificationSubject.SubjectCode " & _
                " Where collegeemisnumber = " & modGeneral.gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and IDnumber = '" & Replace(vedid, "'", "''") & "'", cn)
        ' i goes from 1 to 3, and the increment at the top of the loop puts the first record in
        ' row 4, the first data line.
        i = i + 2
        Do While rs.EOF = False
            i = i + 1
            vSubjectCode = rs.Fields("SubjectCode").Value
            ' Built in the same code, description and programme layout used by the search and
            ' LoadSubjects, so loaded lines look like newly added ones.
            vsubjectName = rs.Fields("subjectcode").Value & " " & rs.Fields("description").Value & " " & rs.Fields("programme").Value
            vTeachingExp = rs.Fields("TeachingExperience").Value
            vTrainingyears = rs.Fields("TrainingYears").Value
            gridSubjects.SetText(2, i, vsubjectName)
            gridSubjects.SetText(5, i, vSubjectCode)
            gridSubjects.SetInteger(3, i, vTeachingExp)
            gridSubjects.SetInteger(4, i, vTrainingyears)
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' When no subject has this id, the id itself is returned as text, so the caller gets a code
    ''' that matches no real subject.
    ''' </summary>
    Private Function GetsubjectCode(ByRef vid As Integer) As String
        rs = New Recordset
        rs.Open("Select subjectcode from lst_subject where subjectid =" & vid, cn)
        If Not rs.EOF Then
            GetsubjectCode = rs.Fields("subjectcode").Value
        Else
            GetsubjectCode = vid
        End If
        rs.Close()
    End Function
    ''' <summary>
    ''' Shows the two title rows, prints the sheet with True when value is below 2 and False
    ''' otherwise, then hides the rows again.
    ''' </summary>
    Sub PrintAll(ByVal value As Short)
        Dim i As Short

        For i = 1 To 2
            gridSubjects.Row = i
            gridSubjects.RowHidden = False
        Next
        If value < 2 Then
            gridSubjects.PrintSheet(True)
        Else
            gridSubjects.PrintSheet(False)
        End If

        i = 0

        For i = 1 To 2
            gridSubjects.Row = i
            gridSubjects.RowHidden = True
        Next
    End Sub

    Private Sub frmEducatorTeaching1_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the window any other way ends the whole application; the navigation buttons
        ' avoid this by clearing closingFlag first.
        If closingFlag Then Application.Exit()
    End Sub

    Private Sub SetHeadingFor428()
        Dim Heading As String
        ' The heading includes the current survey year, for example a gYear of 2014 gives "not
        ' teaching in 2014".
        Heading = String.Format("Indicate any subjects that you are qualified to teach but are not teaching in {0} for Report 191, NC (V) and NSC (Grade 10 -12).", gYear.ToString)
        ' Row 3 column 2 is cleared and rewritten, and GetQualifiedSubjects starts at row 4, so
        ' loaded data never overwrites this heading.
        gridSubjects.ClearRange(2, 3, 2, 3, True)
        gridSubjects.SetText(2, 3, Heading)
    End Sub


End Class
