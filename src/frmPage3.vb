' Shows one campus's student registration totals for one year in a spreadsheet grid, lets the user
' edit and save them, and prints the grid. On load, rows 1 and 2 are hidden and GetStudentData
' fills grid rows 5 to 32 and columns 4 to 10 from tbl_StudentRegistration. SaveStudentTotals
' writes the same cells back using the inverse of that mapping. A key press in the grid turns the
' Save button yellow, and a completed save restores its normal colour. The navigation buttons
' clear closingFlag so that closing this form to open another does not end the application.
Option Strict Off
Option Explicit On
Imports ADODB
Public Class frmPage3
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Recordset used only inside GetStudentData; it is opened, read to the end and closed there.
    ''' </summary>
    Dim rs As ADODB.Recordset

    Sub frmPage3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Puts the cursor at column 7, row 5, inside the editable block of columns 4 to 10 and
            ' rows 5 to 32.
            gridenrolment.SetActiveCell(7, 5)
            Me.Text = Formcaption("Control Totals")

            gridenrolment.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS)
            gridenrolment.SetText(1, 2, "Student Registration")

            'hide the rows of data - as the user will not enter data in these rows.  ONly needed if any changes have been made to the PRIRIFEN template - otherwise the user can see
            'the rows that contain totals but do not require any data to be entered
            Dim iCounter As Short
            ' PrintAll unhides these same two rows while it prints and then hides them again, so
            ' the on-screen grid keeps them hidden.
            For iCounter = 1 To 2
                gridenrolment.Row = iCounter
                gridenrolment.RowHidden = True
            Next iCounter
            'resize the grid - as the rows are hidden
            gridenrolment.Height = 564

            ' OpenCon runs first because GetStudentData opens its recordset on cn.
            OpenCon()

            GetStudentData()

        Catch ex As Exception
            ErrorMessage("frmPage3", Err.Description, "GetPage Routine", Err.Number)
        End Try

    End Sub
    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        ' While closingFlag is False, frmPage3_FormClosing does not call Application.Exit, so
        ' Me.Close only swaps forms.
        closingFlag = False
        ' The menu is shown and this form closed only when CheckSaveButton returns True; otherwise
        ' the user stays here.
        If CheckSaveButton(Me.cmdSave, Me) = True Then
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
            Me.Close()
        End If
        ' Restored so that closing the window any other way still exits the application.
        closingFlag = True
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        closingFlag = False
        If CheckSaveButton(Me.cmdSave, Me) = True Then
            frmPage5.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Try
            ' The colour is reset only after SaveStudentTotals returns; if it throws, the button
            ' keeps its yellow colour.
            Call SaveStudentTotals()
            Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Catch ex As Exception
            ErrorMessage("frmPage3", Err.Description, "SavePage Routine", Err.Number)
        End Try


    End Sub
    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click

        Try
            ' Passing 1 makes PrintAll call PrintSheet(True).
            PrintAll(1)
        Catch ex As Exception

            ErrorMessage("frmPage3", Err.Description, "Print Routine", Err.Number)
        End Try

    End Sub
    ''' <summary>
    ''' Replaces all stored rows for this college, campus and year: it deletes them first, then
    ''' inserts one row for each grid cell holding a non-zero value, so cleared cells leave no
    ''' record.
    ''' </summary>
    Private Sub SaveStudentTotals()

        'clear data
        cn.Execute("Delete * from tbl_StudentRegistration where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear)

        'initialise variables
        Dim current_col As Short
        Dim row_diff As Short 'number of rows to subtract to obtain value in row 1
        Dim iCounter As Short
        Dim j As Short
        Dim ival As Object

        Dim NewGenderCode As Short 'used to capture value of first column of spreadsheet
        Dim NewRegistrationTypeCode As Short 'used to capture value of first row of spreadsheet that contains labels

        NewGenderCode = 1
        NewRegistrationTypeCode = 1

        'loop through rows
        For iCounter = 5 To 32

            ' Columns 4 to 10 become duration codes 1 to 7 through current_col = j - 3, the
            ' inverse of the + 3 used in GetStudentData.
            For j = 4 To 10

                row_diff = iCounter - 5
                ' Rows alternate by gender. For example, row 8 gives row_diff 3, which is odd, so
                ' the gender code is 2.
                Select Case row_diff
                    Case 0, 2, 4, 6, 8, 10, 12, 14, 16, 18, 20, 22, 24, 26
                        NewGenderCode = 1
                    Case 1, 3, 5, 7, 9, 11, 13, 15, 17, 19, 21, 23, 25, 27
                        NewGenderCode = 2
                End Select


                ' Each pair of rows shares one registration code, and codes 7 and 8 are skipped.
                ' For example, row 17 gives row_diff 12, so the code is 9, and row 18 gives 13,
                ' also 9.
                Select Case row_diff
                    Case 0, 1 : NewRegistrationTypeCode = 1
                    Case 2, 3 : NewRegistrationTypeCode = 2
                    Case 4, 5 : NewRegistrationTypeCode = 3
                    Case 6, 7 : NewRegistrationTypeCode = 4
                    Case 8, 9 : NewRegistrationTypeCode = 5
                    Case 10, 11 : NewRegistrationTypeCode = 6

                    Case 12, 13 : NewRegistrationTypeCode = 9
                    Case 14, 15 : NewRegistrationTypeCode = 10
                    Case 16, 17 : NewRegistrationTypeCode = 11
                    Case 18, 19 : NewRegistrationTypeCode = 12
                    Case 20, 21 : NewRegistrationTypeCode = 13
                    Case 22, 23 : NewRegistrationTypeCode = 14
                    Case 24, 25 : NewRegistrationTypeCode = 15
                    Case 26, 27 : NewRegistrationTypeCode = 16
                End Select

                ''''''''''''''''''''''''''''''''''
                'GET VALUE FROM GRID
                ''''''''''''''''''''''''''''''''''
                current_col = j - 3
                ' Cleared before every read so that a blank cell cannot carry over the previous
                ' cell's value.
                ival = Nothing
                gridenrolment.GetText(j, iCounter, ival)

                If Not ival Is Nothing Then
                    ' Val returns 0 for blank or non-numeric text, so such cells are skipped along
                    ' with real zeros.
                    If Val(ival) <> 0 Then
                        cn.Execute("Insert into tbl_StudentRegistration(CollegeEmisNumber,CampusEmisnumber,ProgrammeRegistrationTypeCD,ProgrammeDurationTypeCD,GenderCD,SurveyYear,Quantity)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & NewRegistrationTypeCode & "," & current_col & "," & NewGenderCode & "," & gYear & "," & Val(ival) & ")")

                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Loads saved quantities into the grid. The registration code picks a pair of rows, the gender
    ''' code (1 or 2) picks the first or second row of the pair, and the duration code plus 3 gives
    ''' the column. For example, code 9 with gender 2 and duration 1 lands in row 18, column 4.
    ''' </summary>
    Private Sub GetStudentData()

        Dim current_col As Short
        Dim current_row As Short

        rs = New ADODB.Recordset
        rs.Open("Select * from tbl_studentRegistration where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear, cn)
        Do While Not rs.EOF

            ''''''''''''''''''''''''''''''''
            'GET ROWS
            ''''''''''''''''''''''''''''''''

            Select Case rs.Fields("programmeRegistrationtypeCD").Value
                Case 1
                    If rs.Fields("genderCd").Value = 1 Then current_row = 5
                    If rs.Fields("genderCd").Value = 2 Then current_row = 6
                Case 2
                    If rs.Fields("genderCd").Value = 1 Then current_row = 7
                    If rs.Fields("genderCd").Value = 2 Then current_row = 8
                Case 3
                    If rs.Fields("genderCd").Value = 1 Then current_row = 9
                    If rs.Fields("genderCd").Value = 2 Then current_row = 10
                Case 4
                    If rs.Fields("genderCd").Value = 1 Then current_row = 11
                    If rs.Fields("genderCd").Value = 2 Then current_row = 12
                Case 5
                    If rs.Fields("genderCd").Value = 1 Then current_row = 13
                    If rs.Fields("genderCd").Value = 2 Then current_row = 14
                Case 6
                    If rs.Fields("genderCd").Value = 1 Then current_row = 15
                    If rs.Fields("genderCd").Value = 2 Then current_row = 16
                Case 9
                    If rs.Fields("genderCd").Value = 1 Then current_row = 17
                    If rs.Fields("genderCd").Value = 2 Then current_row = 18
                Case 10
                    If rs.Fields("genderCd").Value = 1 Then current_row = 19
                    If rs.Fields("genderCd").Value = 2 Then current_row = 20
                Case 11
                    If rs.Fields("genderCd").Value = 1 Then current_row = 21
                    If rs.Fields("genderCd").Value = 2 Then current_row = 22
                Case 12
                    If rs.Fields("genderCd").Value = 1 Then current_row = 23
                    If rs.Fields("genderCd").Value = 2 Then current_row = 24
                Case 13
                    If rs.Fields("genderCd").Value = 1 Then current_row = 25
                    If rs.Fields("genderCd").Value = 2 Then current_row = 26
                Case 14
                    If rs.Fields("genderCd").Value = 1 Then current_row = 27
                    If rs.Fields("genderCd").Value = 2 Then current_row = 28
                Case 15
                    If rs.Fields("genderCd").Value = 1 Then current_row = 29
                    If rs.Fields("genderCd").Value = 2 Then current_row = 30
                Case 16
                    If rs.Fields("genderCd").Value = 1 Then current_row = 31
                    If rs.Fields("genderCd").Value = 2 Then current_row = 32

            End Select

            ''''''''''''''''''''''''''''''''
            'GET COLUMNS
            ''''''''''''''''''''''''''''''''
            current_col = rs.Fields("programmedurationtypeCD").Value + 3

            ' Each record fills exactly one cell. Cells without a matching record keep whatever
            ' the grid already held.
            gridenrolment.SetText(current_col, current_row, rs.Fields("quantity").Value)


            rs.MoveNext()
        Loop
        rs.Close()

    End Sub

    ''' <summary>
    ''' Prints the sheet with the normally hidden rows 1 and 2 shown. A value of 1 calls
    ''' PrintSheet(True), and any other value calls PrintSheet with no argument.
    ''' </summary>
    Sub PrintAll(ByVal value As Integer)

        'display all rows on the sheet so that they will print
        Dim iCounter As Short
        For iCounter = 1 To 2
            gridenrolment.Row = iCounter
            gridenrolment.RowHidden = False
        Next iCounter


        If value = 1 Then
            gridenrolment.PrintSheet(True)
        Else
            gridenrolment.PrintSheet()
        End If

        'hide the rows of data - as the user will not enter data in these rows.  ONly needed if any changes have been made to the PRIRIFEN template - otherwise the user can see
        'the rows that contain totals but do not require any data to be entered
        iCounter = 0
        ' Hides the rows again so the grid looks as it did before printing.
        For iCounter = 1 To 2
            gridenrolment.Row = iCounter
            gridenrolment.RowHidden = True
        Next iCounter


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        closingFlag = False
        If CheckSaveButton(Me.cmdSave, Me) = True Then
            frmStudentTotal.Show()
            Me.Close()
        End If
        closingFlag = True

    End Sub

    Private Sub gridenrolment_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridenrolment.KeyDownEvent

        ' Any key pressed in the grid marks the page as edited. cmdSave_Click returns the button
        ' to the system control colour after a successful save.
        Me.cmdSave.BackColor = System.Drawing.Color.Yellow


    End Sub

    Private Sub frmPage3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Navigation handlers set closingFlag to False around their Me.Close, so only other ways
        ' of closing the form reach Application.Exit.
        If closingFlag Then
            Application.Exit()
        End If
    End Sub

End Class
