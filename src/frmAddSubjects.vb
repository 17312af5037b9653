' Lets a user add subjects to the lst_Subject table and browse the existing ones in a grid. The
' filter option buttons, the search button and the form load all go through GetSubjects, which
' takes a numeric query code, opens a recordset on the shared connection cn and refills
' gridSubjectList. Saving goes through CheckDuplicationBeforeSave, which rejects a code already in
' the table and otherwise inserts the row. On success the grid is reloaded with all subjects, the
' entry fields are cleared and frmEducatorTeaching1 reloads its own subject list.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.MessageBox
Imports ADODB


Public Class frmAddSubjects

    Dim idx, a As Short
    Dim strrespond, strmanipulate As String
    Dim selrow As Short
    ''' <summary>
    ''' Shared by GetSubjects, CheckDuplicationBeforeSave and TestForRecord. Each of them assigns a
    ''' new Recordset before opening, so no query relies on the state a previous one left behind.
    ''' </summary>
    Dim rs As New ADODB.Recordset
    Dim vformLogic As Short
    Dim vCurriculum As Short

    Private Sub frmAddSubjects_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        LoadSubjects()

    End Sub

    Public WriteOnly Property FormLogic() As Short
        Set(ByVal Value As Short)
            vformLogic = Value
        End Set
    End Property

    Private Sub cboProgramme_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboProgramme.KeyPress
        ' Every key is swallowed because KeyAscii is forced to 0, so the programme box can only be
        ' set by picking an item from its list, never by typing.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = 0
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click

        ' closingFlag is cleared around Close so the FormClosing handler does not end the whole
        ' application. It is set back to True afterwards.
        closingFlag = False
        Me.Close()
        closingFlag = True

    End Sub

    Private Sub cmdSaveSubject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveSubject.Click


        Dim confirm As Boolean = False

        ' Yellow marks the save as pending. The key-down handlers on the name and code boxes set
        ' the same colour while the user types.
        cmdSaveSubject.BackColor = Color.Yellow

        ' Or does not short-circuit, so all three checks run. Any blank field stops the save
        ' before the database is touched.
        If String.IsNullOrEmpty(txtSubjectName.Text) Or String.IsNullOrEmpty(txtSubjectCode.Text) Or String.IsNullOrEmpty(cboProgramme.Text) Then
            UserMessage("Please complete all subject details before saving.")
            Exit Sub
        End If

        Try

            ' This both checks for a duplicate and inserts. On a duplicate it clears the code and
            ' returns False without inserting, and the other fields are kept for a new code.
            If Not CheckDuplicationBeforeSave() Then Exit Sub


            LoadSubjects()
            GetSubjects(5)    ' Retrieve all subjects
            optFilterSubjects4.Checked = True
            ClearFields()

            ' Refreshes the teaching form's subject list for whichever of its three programme
            ' options is checked, so the new subject is offered there. If none is checked, that
            ' list is left unchanged.
            If frmEducatorTeaching1.optReport191.Checked Then
                frmEducatorTeaching1.LoadSubjects("Report 191")
            ElseIf frmEducatorTeaching1.optNSC.Checked Then
                frmEducatorTeaching1.LoadSubjects("NSC")
            ElseIf frmEducatorTeaching1.optNCV.Checked Then
                frmEducatorTeaching1.LoadSubjects("NC(V)")
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub cmdSubjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubjects.Click
        If OptSearch.Checked Then
            Call GetSubjects(6)
        ElseIf OptSearch1.Checked Then
            Call GetSubjects(7)
        End If

    End Sub
    ''' <summary>
    ''' optSearch is a query code. Codes 1 to 4 filter by a programme prefix from TransformFilters,
    ''' 5 lists everything ordered by programme then description, 6 matches a subject code prefix
    ''' typed in txtSearch, and 7 matches description text anywhere. For example, code 3 gives the
    ''' filter like 'NC(V)%'. Any other code opens no recordset, so reading RecordCount raises an
    ''' error that goes to ErrorMessage.
    ''' </summary>
    Private Sub GetSubjects(ByVal optSearch As String)

        Dim rowno As Short
        Try

            gridSubjectList.ClearRange(1, 1, 3, gridSubjectList.MaxRows, True)

            rs = New ADODB.Recordset

            OpenCon()
            Select Case optSearch
                Case 1 To 4
                    ' A static cursor is used so RecordCount returns the real row count needed to
                    ' size the grid. A forward-only ADO cursor would report -1.
                    rs.Open("Select subjectCode,description,programme from lst_Subject where programme like  '" & TransformFilters((Val(optSearch))) & "%' order by description", cn, ADODB.CursorTypeEnum.adOpenStatic)
                Case 5
                    rs.Open("Select subjectCode,description,programme from lst_Subject order by programme, description", cn, ADODB.CursorTypeEnum.adOpenStatic)
                Case 6
                    rs.Open("Select subjectCode,description,programme from lst_Subject where subjectcode like  '" & safesql(txtSearch.Text) & "%'", cn, ADODB.CursorTypeEnum.adOpenStatic)
                Case 7
                    rs.Open("Select subjectCode,description,programme from lst_Subject where description like  '%" & safesql(txtSearch.Text) & "%'", cn, ADODB.CursorTypeEnum.adOpenStatic)


            End Select

            ' An empty result still leaves one blank row in the grid rather than none.
            If rs.RecordCount = 0 Then
                gridSubjectList.MaxRows = 1
            Else
                gridSubjectList.MaxRows = rs.RecordCount
            End If

            While Not rs.EOF()

                ' rowno starts at 0, so the first record lands on grid row 1.
                rowno = rowno + 1

                gridSubjectList.SetText(1, rowno, rs.Fields("subjectCode").Value)
                gridSubjectList.SetText(2, rowno, rs.Fields("description").Value)
                gridSubjectList.SetText(3, rowno, rs.Fields("programme").Value)
                rs.MoveNext()
            End While

            rs.Close()


        Catch ex As Exception
            ErrorMessage("frmAddSubject", Err.Description, "Get Subject Routine", Err.Number)
        End Try


    End Sub
    Private Sub ClearFields()

        txtSubjectName.Text = ""
        txtSubjectCode.Text = ""
        cboProgramme.Text = ""

    End Sub

    Private Sub LoadSubjects()
        Try

            GetSubjects(5)    ' Retrieve all subjects
            optFilterSubjects4.Checked = True

        Catch ex As Exception
            ErrorMessage("frmAddSubjects", Err.Description, "LoadSubjects Routine", Err.Number)
        End Try

    End Sub
    ''' <summary>
    ''' Returns True only after inserting the new subject. It returns False without inserting when
    ''' the code already exists or a database error occurs, because the result is never set on those
    ''' paths. For example, entering code 101 when 101 is already stored shows the message, empties
    ''' the code box and returns False.
    ''' </summary>
    Private Function CheckDuplicationBeforeSave() As Boolean

        Try
            rs = New ADODB.Recordset()
            OpenCon()
            rs.Open("Select subjectcode from lst_subject where subjectcode = '" & safesql(txtSubjectCode.Text) & "'", cn)
            If Not rs.EOF Then
                UserMessage("This subject code already exists and cannot be used again.")
                txtSubjectCode.Text = ""
                rs.Close()
                Exit Function
            End If
            rs.Close()

            ' Reached only when no stored row had the same code. All three values pass through
            ' safesql before being joined into the statement.
            cn.Execute("INSERT into lst_Subject(subjectcode,description,programme) VALUES('" & safesql(txtSubjectCode.Text) & "','" & safesql(txtSubjectName.Text) & "','" & safesql(cboProgramme.Text) & "')")
            CheckDuplicationBeforeSave = True

        Catch ex As Exception
            ErrorMessage("frmAddSubjects", Err.Description, "CheckDuplicationBeforeSave Routine", Err.Number)
        End Try

    End Function

    ''' <summary>
    ''' Walks every SubjectCode in tbl_SubjectLoad for the college in gCollegeEMIS. It returns True
    ''' at the first one equal to CheckRec and False if none match.
    ''' </summary>
    Private Function TestForRecord(ByRef CheckRec As Integer) As Boolean

        Try
            rs = New ADODB.Recordset
            rs.Open("Select SubjectCode From tbl_SubjectLoad  where CollegeEmisNumber = " & gCollegeEMIS, cn)

            TestForRecord = False
            Do While Not rs.EOF
                If rs.Fields("subjectCode").Value = CheckRec Then
                    TestForRecord = True
                    Exit Do
                End If
                rs.MoveNext()
            Loop

            rs.Close()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try


    End Function



    ''' <summary>
    ''' The filter options map to query codes: this one to 1 (Report 191), optFilterSubjects3 to 2
    ''' (NSC), optFilterSubjects2 to 3 (NC(V)), optFilterSubjects1 to 4 (Report 550) and
    ''' optFilterSubjects4 to 5 (all). Each handler acts only on the button becoming checked, so one
    ''' change runs one query, and vCurriculum keeps the last code chosen.
    ''' </summary>
    Private Sub optFilterSubjects_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFilterSubjects.CheckedChanged

        If optFilterSubjects.Checked Then
            GetSubjects(1)
            vCurriculum = 1
        End If

    End Sub

    Private Sub optFilterSubjects1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFilterSubjects1.CheckedChanged

        If optFilterSubjects1.Checked Then
            Call GetSubjects(4)
            vCurriculum = 4
        End If
    End Sub

    Private Sub optFilterSubjects2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFilterSubjects2.CheckedChanged

        If optFilterSubjects2.Checked Then
            Call GetSubjects(3)
            vCurriculum = 3
        End If
    End Sub

    Private Sub optFilterSubjects3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFilterSubjects3.CheckedChanged

        If optFilterSubjects3.Checked Then
            Call GetSubjects(2)
            vCurriculum = 2
        End If

    End Sub

    Private Sub optFilterSubjects4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFilterSubjects4.CheckedChanged

        If optFilterSubjects4.Checked Then
            Call GetSubjects(5)
            vCurriculum = 5
        End If
    End Sub

    Private Sub txtSubjectName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubjectName.KeyDown

        cmdSaveSubject.BackColor = Color.Yellow

    End Sub

    Private Sub txtSubjectCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubjectCode.KeyDown
        cmdSaveSubject.BackColor = Color.Yellow
    End Sub

    Private Sub txtSubjectCode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubjectCode.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' Keys.D0 to Keys.D9 equal the character codes of "0" to "9" (48 to 57), so only digit
        ' characters and Backspace reach the code box.
        If (KeyAscii >= Keys.D0 And KeyAscii <= Keys.D9) Or KeyAscii = Keys.Back Then

        Else
            KeyAscii = 0
        End If

        ' A rejected key becomes Chr(0) and is marked handled, so it never reaches the box.
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Maps a query code to the programme prefix used in the like filter of GetSubjects. Code 5
    ''' gives ALL, and any unlisted code gives an empty string.
    ''' </summary>
    Function TransformFilters(ByRef vindex As Short) As String

        Select Case vindex
            Case 1
                Return "Report 191"
            Case 4
                Return "Report 550"
            Case 3
                Return "NC(V)"
            Case 2
                Return "NSC"
            Case 5
                Return "ALL"
        End Select

        Return ""

    End Function

    ''' <summary>
    ''' Closing the form any way that leaves closingFlag True ends the whole application. cmdDone
    ''' clears the flag first so that button closes only this form.
    ''' </summary>
    Private Sub frmAddSubjects_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If closingFlag Then

            Application.Exit()

        End If

    End Sub
End Class
