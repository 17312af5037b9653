' Shows the occupational qualifications and student counts for the current campus in a spreadsheet
' grid, using rows 13 to 47 for data. On load it fills the selection combo from
' lst_OccupationalQualification and loads the saved rows from tbl_StudentRegistrationOccupational
' joined to that lookup table. Choosing a qualification and clicking OK writes its code, title,
' field and level into the first row whose title cell is empty, after a duplicate check on column
' 2. Remove clears a row by its line number. Save deletes all of this campus and college's rows
' and inserts one row for each grid line with a nonzero code. Yellow buttons mark pending work: OK
' after a selection change, and Save after grid edits or a removal.
Imports SolveVia.ModDatabaseConnection
Imports Microsoft.VisualBasic.Compatibility
Public Class frmPage12_1
    Private m_EMISNumber As Double

    ''' <summary>
    ''' Shared recordset reused by every database method; each one assigns a new Recordset before
    ''' opening it.
    ''' </summary>
    Dim rs As ADODB.Recordset

    ''' <summary>
    ''' NQFID of the qualification cmdOK is adding; it is reset to 0 on each click.
    ''' </summary>
    Dim vcode As Integer
    Dim vsubjectCode, vans As Object
    Dim vid As Object
    ''' <summary>
    ''' gridrow is the loop counter in SaveQualificationEnrolled; GetQualificationEnrolled declares
    ''' its own local of the same name.
    ''' </summary>
    Dim gridrow, GridCol, a As Short
    Dim vconlevel As Short
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Object) As Integer
    Private Const CB_FINDSTRING As Short = &H14C
    Private Const CB_SHOWDROPDOWN As Short = &H14F
    Private Const LB_FINDSTRING As Short = &H18F
    ''' <summary>
    ''' FindString returns -1 when no item matches, which is the value this constant holds.
    ''' </summary>
    Private Const CB_ERR As Short = -1
    Private rowCount As Integer = 0
    Public strEmis As String

    Public Sub frmPage12_1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim i As Short

            ' The header text goes into rows 1 and 2 before those rows are hidden; PrintAll
            ' unhides them so the header appears only on paper.
            Text = modGeneral.Formcaption("STUDENT ENROLMENT")
            gridPage12_2.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS)
            gridPage12_2.SetText(1, 2, "Student Enrolment Information")

            ' The combo is filled first. GetQualificationEnrolled then clears rows 13 to 47 before
            ' it writes the saved rows.
            Fillsubjectcombo2()
            GetQualificationEnrolled()

            'Hide unused rows
            'Row 1 to 2 are prevously used for the Enrolments by NQF Occupational Qualification Depreciated 2010 
            For i = 1 To 2
                gridPage12_2.Row = i
                gridPage12_2.RowHidden = True
            Next i

        Catch ex As Exception
            ' A load error is only shown, and the form still opens with whatever was filled.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cboOcc_Change()
        cmdOK.BackColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' The yellow OK button blocks cmdSave, so a changed selection must be confirmed with OK before
    ''' saving.
    ''' </summary>
    Private Sub cboSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSelect.SelectedIndexChanged
        cmdOK.BackColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' Type-ahead for printable keys 32 to 127. After typing "1" matches "1001 Title", the text is
    ''' "1001 Title" with "001 Title" highlighted and SelectionStart at 1. Typing "0" then gives
    ''' Search = Left(text, 1) &amp; "0" = "10", so the highlighted tail is replaced, not appended
    ''' to.
    ''' </summary>
    Private Sub cboSelect_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSelect.KeyPress
        Dim Ret As Integer
        Dim Search As String
        Dim KeyAscii As Short = Asc(e.KeyChar)

        Select Case KeyAscii
            Case 32 To 127

                If cboSelect.SelectionLength = 0 Then
                    Search = cboSelect.Text & Chr(KeyAscii)
                Else
                    Search = Strings.Left(cboSelect.Text, cboSelect.SelectionStart) & Chr(KeyAscii)
                End If

                ' Opens the list so the matched item is visible while typing.
                cboSelect.DroppedDown = True
                ' The search covers the whole list from the top for an item that
                ' starts with Search. Items read "NQFID Title", so typing a code scrolls to it.
                Ret = cboSelect.FindString(Search)

                ' On a match the item is selected, and everything after the typed characters is
                ' highlighted so the next key replaces it.
                If Ret <> CB_ERR Then
                    cboSelect.SelectedIndex = Ret
                    cboSelect.SelectionStart = Len(Search)
                    cboSelect.SelectionLength = Len(cboSelect.Text) - cboSelect.SelectionStart
                End If

                ' Printable keys are always swallowed, so the combo text comes only from a
                ' selected item; when nothing matches, the text stays unchanged. Keys outside 32
                ' to 127, such as Backspace, pass through untouched.
                KeyAscii = 0
        End Select

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True

    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        frmAddQualification.Show()
    End Sub
    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click

        'If its not saved, Save First
        closingFlag = False
        ' closingFlag stays False while this form closes to navigate, so FormClosed does not end
        ' the application. It is set back to True afterwards so the close box still exits.
        If CheckSaveButton(cmdSave, Me) Then
            ' Navigation happens only when CheckSaveButton returns True; otherwise this form stays
            ' open.
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

        closingFlag = False
        ' Same guard as the menu button, moving forward to frmPage12_2.
        If CheckSaveButton(cmdSave, Me) Then
            'Show the next page
            frmPage12_2.Show()
            'Close the current form
            Me.Close()
        End If
        closingFlag = True
    End Sub
    ''' <summary>
    ''' Looks up the selected qualification by the NQFID stored as the item's ItemData, rejects a
    ''' zero or null ID and any code already in column 2, then fills one empty grid row.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim vname As String = ""
        Dim vLevel As String = ""
        vcode = 0
        Dim vlength As Integer
        Dim vNQF As Short
        Dim colno As Integer
        Dim rowno As Integer

        'Check that user has selected a qualification or enter a qualification before you can continue
        If cboSelect.SelectedIndex = -1 Then
            UserMessage("Please select a qualification to continue.")
            'Chane focus to combobox to allow user to make a selection
            cboSelect.Focus()

        Else
            OpenCon()
            rs = New ADODB.Recordset
            ' The ItemData value set by Fillsubjectcombo2 is the numeric NQFID, so it is placed
            ' into the query without quotes.
            rs.Open("Select NQFID, QualificationTitle,NQFField,NQFLevel from lst_OccupationalQualification where nqfid = " & VB6.GetItemData(cboSelect, cboSelect.SelectedIndex), cn)
            If rs.EOF = False Then

                ' An invalid ID ends the click here, after the recordset and connection are closed
                ' and OK returns to its normal color.
                If rs.Fields("NQFID").Value = 0 Or IsDBNull(rs.Fields("NQFID").Value) Then
                    UserMessage("This Qualification does not have an official ID." & vbNewLine & "Please correct before you can use this Qualification.")
                    rs.Close()
                    CloseCon()
                    cmdOK.BackColor = SystemColors.Control
                    Exit Sub
                End If
                vcode = CInt(rs.Fields("NQFID").Value & "")
                'Check that that the qualification has not already been used
                If CheckForDuplicates(vcode) = False Then
                    rs.Close()
                    cmdOK.BackColor = SystemColors.Control
                    Exit Sub
                End If
                vname = rs.Fields("QualificationTitle").Value
                vNQF = rs.Fields("NQFField").Value
                vLevel = rs.Fields("NQFLevel").Value

            End If
            rs.Close()
            CloseCon()
            ' Clearing the yellow lets cmdSave proceed.
            cmdOK.BackColor = SystemColors.Control

            'Now move data to the grid

            'Code adjusted to allow you to add new data to the grid after previous data in the grid
            gridPage12_2.Col = 3

            Dim k As Short
            k = 13

            'Rows 1-12 are used for input for 1.1 to 1.12
            For k = 13 To 47
                'Redeclare for 2007.v4
                Dim gridcheck As Object = Nothing
                ' Column 3 holds the title. A row counts as free when that cell comes back as
                ' Nothing or empty, so a row cleared by cmdRemove is reused.
                gridPage12_2.GetText(3, k, gridcheck)

                If gridcheck Is Nothing OrElse String.IsNullOrEmpty(gridcheck) Then

                    With gridPage12_2
                        vlength = vname.Length
                        ' A title longer than 67 characters gets its row height set to 20.
                        If vlength > 67 Then

                            gridPage12_2.RowHeight(k) = 20
                        End If
                        ' First row added
                        .SetText(2, k, vcode)
                        ' Columns are 2 = code, 3 = title, 4 = field and 5 = level; column 6, the
                        ' quantity, is left for the user to enter.
                        .SetText(3, k, vname)
                        .SetText(4, k, vNQF)
                        .SetText(5, k, vLevel)
                        .Row = k
                        .CellTag = vid
                        Select Case vname
                            Case 5

                                .SetText(3, k, "1")
                                .Col = 5
                                .Lock = True
                                .Col = 5
                                .Lock = True
                                .Col = 4
                                .Lock = False

                            Case 6

                                .SetText(4, k, "1")
                                .Col = 5
                                .Lock = False
                                .Col = 6

                                .Lock = True
                                .Col = 4
                                .Lock = True

                            Case 7
                                .SetText(5, k, "1")
                                .Col = 5
                                .Lock = True
                                .Col = 6
                                .Lock = False
                                .Col = 4
                                .Lock = True
                            Case 8
                                .Col = 6
                                .Lock = False
                                .Col = 6
                                .Lock = False
                                .Col = 4
                                .Lock = False

                        End Select

                        gridPage12_2.Col = 3
                        gridPage12_2.Row = k
                        gridPage12_2.CellTag = vid
                    End With

                    ' After each add, black borders are set on every cell in rows 13 to 47,
                    ' columns 1 to 6.
                    For rowno = 13 To 47
                        For colno = 1 To 6
                            With gridPage12_2
                                .Row = rowno
                                .Col = colno
                                .CellBorderColor = Color.Black
                            End With
                        Next colno
                    Next rowno
                    ' Only one row is filled per OK click, and rowCount counts it for cmdRemove.
                    rowCount = rowCount + 1
                    ' Exit Sub stops the scan after the first free row, so one click adds exactly
                    ' one qualification.
                    Exit Sub

                End If
            Next k

            ' Reached only when all 35 rows (13 to 47) have a title, because a free row exits
            ' earlier. After the loop k is 48.
            If k > 47 Then
                UserMessage("You have reached the maximum number of Qualifications." & vbNewLine & "You must remove a Qualification from the grid before you can add another subject.")

                Exit Sub
            End If

        End If

    End Sub
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click

        closingFlag = False
        ' Same guard, moving back to frmOtherProgrammes.
        If CheckSaveButton(cmdSave, Me) Then
            'Show the previous page
            frmOtherProgrammes.Show()
            'Close the current form
            Me.Close()
        End If
        closingFlag = True
    End Sub
    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            ' Passing 1 makes PrintAll call PrintSheet(True). Failures are reported through
            ' ErrorMessage with the Err description and number.
            PrintAll(1)
        Catch ex As Exception
            ErrorMessage("frmPage12_1", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Dim SelectedRow As Short

        ' In Visual Basic, And binds tighter than Or, so this reads as (not Nothing and empty) Or
        ' blank after trimming.
        If txtRow.Text IsNot Nothing AndAlso String.IsNullOrEmpty(txtRow.Text) Or txtRow.Text.Trim() = "" Then
            UserMessage("Please enter a grid line number to remove data.")
        ElseIf rowCount <= 0 Then
            UserMessage("There are no records to remove from the grid")
        ElseIf Val(txtRow.Text.Trim) <= 0 Then
            UserMessage("You have entered an invalid row number")
        ElseIf Val(txtRow.Text.Trim) > rowCount Then
            UserMessage("Please enter a grid line number between 1 and " + rowCount.ToString)
        Else
            ' Val reads leading digits, so "3" or "3 " maps to grid row 15, and columns 2 to 6 of
            ' that row are cleared.
            SelectedRow = Val(txtRow.Text) + 12
            gridPage12_2.ClearRange(2, SelectedRow, 6, SelectedRow, True)
            ' The database row disappears only when saved, because the save rewrites every row
            ' from the grid.
            cmdSave.BackColor = Color.Yellow
            cmdRemove.BackColor = SystemColors.Control
            txtRow.Text = ""
        End If
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Try
            ' The colors are compared through ToOle because Color equality also compares whether a
            ' color is named. ToOle compares only the RGB value.
            If System.Drawing.ColorTranslator.ToOle(cmdOK.BackColor) = System.Drawing.ColorTranslator.ToOle(Color.Yellow) Then
                UserMessage("Please click on the OK button to retrieve any previous data before continuing.")
                Exit Sub
            End If

            Call SaveQualificationEnrolled()

            cmdSave.BackColor = SystemColors.Control

        Catch ex As Exception
            ErrorMessage("frmPage12_1", Err.Description, "SavePage Routine", Err.Number)
        End Try

    End Sub
    ''' <summary>
    ''' Replaces this campus and college's data: one delete, then one insert for each grid row with
    ''' a code.
    ''' </summary>
    Private Sub SaveQualificationEnrolled()

        Try

            OpenCon()

            Dim mDeleteSQL As String

            'Deleting all Student Breakdown for this Campus and College
            mDeleteSQL = "DELETE * FROM tbl_StudentRegistrationOccupational " & _
                         "WHERE CampusEMISNumber = " & gCampusEMIS & " and CollegeEMISNumber = " & gCollegeEMIS

            cn.Execute(mDeleteSQL)

            rs = New ADODB.Recordset

            'Rows 1-12 are for 1.1 to 1.12
            For gridrow = 13 To 47

                vans = Nothing
                ' Column 2 holds the NQFID, and column 6 holds the quantity. Rows whose code gives
                ' Val = 0, whether empty or cleared, are skipped, and an empty quantity is saved
                ' as 0.
                gridPage12_2.GetText(2, gridrow, vans)

                Dim qty As Object = Nothing
                gridPage12_2.GetText(6, gridrow, qty)

                If Val(vans) <> 0 Then

                    cn.Execute("INSERT INTO tbl_StudentRegistrationOccupational(CollegeEMISNumber,CampusEmisNumber,NQFID,Quantity,Surveyyear)" & "VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & Val(vans) & "," & Val(qty) & "," & gYear & ")")
                End If

            Next gridrow


        Catch ex As Exception
            ' Errors are shown with their full details, and the method returns normally to
            ' cmdSave.
            MessageBox.Show(ex.ToString)

        End Try
    End Sub
    Public Sub DataSaved()
        XMsgBox("Your Information has been Saved.", vbOKOnly, "Data Saved")
    End Sub
    ''' <summary>
    ''' Clears columns 2 to 6 of rows 13 to 47, then writes one row for each saved record, starting
    ''' at row 13, in NQFID then NQFField order. The join drops any saved row whose NQFID is missing
    ''' from the lookup table.
    ''' </summary>
    Private Sub GetQualificationEnrolled()

        Dim gridrow As Short
        Dim vname As String = Nothing
        Dim vlength As Integer


        Try
            gridPage12_2.ClearRange(2, 13, 6, 47, True)

            rs = New ADODB.Recordset

            OpenCon()

            rs.Open("SELECT tbl_StudentRegistrationOccupational.CollegeEmisNumber, tbl_StudentRegistrationOccupational.CampusEmisNumber, tbl_StudentRegistrationOccupational.SurveyYear, lst_OccupationalQualification.NQFID,lst_OccupationalQualification.NQFField, lst_OccupationalQualification.QualificationTitle, lst_OccupationalQualification.NQFLevel, tbl_StudentRegistrationOccupational.Quantity FROM tbl_StudentRegistrationOccupational INNER JOIN lst_OccupationalQualification ON tbl_StudentRegistrationOccupational.NQFID = lst_OccupationalQualification.NQFID where CampusEMISNumber = " & gCampusEMIS & " and CollegeEMISNumber = " & gCollegeEMIS & " order by lst_OccupationalQualification.NQFID,lst_OccupationalQualification.NQFField", cn)

            ' Data starts at row 13, so loaded rows line up with the n + 12 mapping used by
            ' cmdRemove.
            gridrow = 13
            'changed to row 13 as rows 1-12 used for input for 1.1 to 1.12
            While rs.EOF = False

                With gridPage12_2
                    'Redeclare for 2007.v4
                    vname = Nothing

                    .SetText(2, gridrow, rs.Fields("NQFID").Value)
                    vname = rs.Fields("QualificationTitle").Value
                    vlength = vname.Length
                    If vlength > 67 Then
                        ' Uses the same 67-character rule as cmdOK for tall rows.
                        gridPage12_2.RowHeight(gridrow) = 20
                    End If
                    .SetText(3, gridrow, vname)
                    .SetText(4, gridrow, rs.Fields("NQFField").Value)
                    .SetText(5, gridrow, rs.Fields("NQFLevel").Value)
                    .SetText(6, gridrow, rs.Fields("Quantity").Value)

                    ' This counts the rows loaded here, and cmdOK counts the rows it adds. cmdRemove
                    ' accepts line numbers from 1 to rowCount.
                    rowCount = rowCount + 1

                End With
                rs.MoveNext()
                gridrow = gridrow + 1
            End While

            rs.Close()

            CloseCon()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try

    End Sub
    Private Sub gridPage12_2_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridPage12_2.KeyDownEvent
        ' Any key in the grid, such as one typed into a quantity, marks Save as pending.
        cmdSave.BackColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' Loads qualifications with NQFField of at least 1, skipping NQFID 0. Each item reads "NQFID
    ''' Title" so type-ahead can match codes, and its ItemData holds the NQFID that cmdOK queries.
    ''' </summary>
    Private Sub Fillsubjectcombo2()

        Try
            OpenCon()

            rs = New ADODB.Recordset
            rs.Open("Select NQFField,NQFID,QualificationTitle,NQFLevel from lst_OccupationalQualification where NQFField >= 1 order by NQFID,QualificationTitle ", cn)

            While rs.EOF = False

                If rs.Fields("NQFID").Value <> 0 Then
                    cboSelect.Items.Add(rs.Fields("NQFID").Value & " " & rs.Fields("QualificationTitle").Value)
                    VB6.SetItemData(cboSelect, cboSelect.Items.Count - 1, rs.Fields("NQFID").Value)
                End If
                rs.MoveNext()
            End While

            rs.Close()

            CloseCon()

        Catch ex As Exception
            ' The connection is closed on failure too, before the message is shown.
            CloseCon()
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Scans column 2 of rows 13 to 47 and returns False, with a message, for a row whose code
    ''' equals vcode. Empty cells become 0, which cannot match because cmdOK has already rejected a
    ''' zero ID.
    ''' </summary>
    Private Function CheckForDuplicates(ByRef vcode As Integer)
        Dim gridfocus As Object
        Dim rowno As Short

        'Check added to prevent duplicates.

        CheckForDuplicates = True
        For rowno = 13 To 47
            gridfocus = Nothing
            gridPage12_2.GetText(2, rowno, gridfocus)
            If gridfocus = "" Then gridfocus = 0
            If Not (gridfocus Is Nothing) Then
                If gridfocus = vcode Then
                    CheckForDuplicates = False
                    UserMessage("You have already entered this qualification")
                End If
            End If

        Next rowno
    End Function
    ''' <summary>
    ''' Shows the header rows 1 and 2, hides rows 3 to 10, and prints; value 1 passes True to
    ''' PrintSheet. It then restores the on-screen layout by hiding rows 1 and 2 again and showing
    ''' rows 3 to 10.
    ''' </summary>
    Public Sub PrintAll(ByVal value As Short)
        Dim i As Short

        'Show the required rows for this form
        For i = 1 To 2
            gridPage12_2.Row = i
            gridPage12_2.RowHidden = False
        Next i

        'Hide the rows that are not applicable for this form
        For i = 3 To 10
            gridPage12_2.Row = i
            gridPage12_2.RowHidden = True
        Next i

        If value = 1 Then
            gridPage12_2.PrintSheet(True)
        Else
            gridPage12_2.PrintSheet()
        End If

        'Hide the required rows for this form
        For i = 1 To 2
            gridPage12_2.Row = i
            gridPage12_2.RowHidden = True
        Next i

        'Show the remaining rows again
        For i = 3 To 10
            gridPage12_2.Row = i
            gridPage12_2.RowHidden = False
        Next i

    End Sub
    Private Overloads Sub frmPage12_1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        'If it is supposed to close then end the program (Terminate all forms)
        If closingFlag Then
            Application.Exit()
        End If

    End Sub
    Private Sub btnDeleteLineNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim vans As Object
        Dim val As Integer

        Dim vrowNo As Object = 12 + Int32.Parse(txtRow.Text.Trim())
        gridPage12_2.GetText(2, vrowNo, vans)
        val = Int32.Parse(vans.ToString())

    End Sub
    Private Sub txtRow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRow.TextChanged

        ' A blank box is allowed so the user can clear it. Non-numeric text only triggers a
        ' warning and is kept, and cmdRemove checks the value again with Val.
        If txtRow.Text.Trim() = "" Then Exit Sub

        txtRow.Text.Replace("-", "")
        Dim vInt As Integer = 0
        Dim vans As Boolean = Int32.TryParse(txtRow.Text.Trim(), vInt)
        If vans = False Then
            UserMessage("Please enter only valid row numbers.")
        End If
    End Sub
End Class
