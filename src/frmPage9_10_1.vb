' Shows and edits one campus's student enrolment counts for the survey year, with one count per
' age, programme type and gender. GetAge loads the stored rows into the grid, and SaveAge writes
' the grid back after deleting that year's rows. Both use the same mapping: row = age − 9, plus a
' fixed pair of columns for each programme type. Saving and moving to the next page first require
' DoTotalsMatch("3.17") to pass. The shared closingFlag is cleared around navigation so that the
' form's own Close call does not end the application.
Option Strict Off
Option Explicit On
Public Class frmPage9_10_1
    Inherits System.Windows.Forms.Form
    Dim rs As ADODB.Recordset

    Public Sub frmPage9_10_1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Rows 6 to 32 are the data rows that SaveAge reads back.
        SetYearNumbering(gridPage9_1, 6, 32, 1)
        Try
            Me.Text = Formcaption("STUDENT ENROLMENT")
            gridPage9_1.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS)
            gridPage9_1.SetText(1, 2, "Student Information")
            ' Rows 1 and 2 carry the campus number and title, and are shown only while PrintAll
            ' prints.
            For I As Short = 1 To 2
                gridPage9_1.Row = I
                gridPage9_1.RowHidden = True
            Next
            gridPage9_1.Height = 580

            ' The connection must be open before GetAge opens its recordset on cn.
            OpenCon()

            GetAge()

            ' The result is ignored on load.
            DoTotalsMatch("3.17", , gridPage9_1)

        Catch ex As Exception

            ErrorMessage("frmPage9_10_1", Err.Description, "GetPage Routine", Err.Number)
        End Try
    End Sub
    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        ' Cleared so that the FormClosing handler, fired by Me.Close, does not call
        ' Application.Exit. It is set back to True whichever way CheckSaveButton answers.
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        closingFlag = False
        ' Only this handler and the save handler check the totals; Menu and Previous do not.
        If DoTotalsMatch("3.17", , gridPage9_1) = False Then
            MessageBox.Show("THE TOTALS NEED TO MATCH BEFORE YOU CAN PROCEED TO THE NEXT FORM.", "WARNING", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        ElseIf CheckSaveButton(cmdSave, Me) = True Then
            frmPage14.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmPage9_10.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub
    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            ' The argument is not read by PrintAll.
            PrintAll(1)

        Catch ex As Exception

            ErrorMessage("frmPage9_10_1", Err.Description, "Print Routine", Err.Number)

        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' A mismatch leaves the save silently undone, with no message here.
        If DoTotalsMatch("3.17", , gridPage9_1) = False Then
            Exit Sub
        End If
        ' The delete and the inserts are kept or undone together.
        cn.BeginTrans()
        Try
            SaveAge()
            cn.CommitTrans()
            cmdSave.BackColor = System.Drawing.SystemColors.Control
        Catch ex As Exception
            ' Undoes the delete, so the earlier rows survive. The save button stays yellow because
            ' the colour reset was skipped.
            cn.RollbackTrans()

            ErrorMessage("frmPage9_10_1", Err.Description, "SavePage Routine", Err.Number)
        End Try

    End Sub
    Private Sub gridPage9_1_KeyDownEvent(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridPage9_1.KeyDownEvent
        ' Yellow marks unsaved edits until a commit resets it.
        cmdSave.BackColor = System.Drawing.Color.Yellow
    End Sub

    Private Sub gridPage9_1_EditChange(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_EditChangeEvent) Handles gridPage9_1.EditChange
        Dim i As Short 'column
        Dim j As Short 'Row

        'clear all
        For j = 6 To 31
            For i = 2 To 13
                gridPage9_1.Col = i
                gridPage9_1.Row = j
                gridPage9_1.BackColor = System.Drawing.Color.White
            Next
        Next

        ' After every cell in rows 6 to 31 is set back to white, the whole data width of the
        ' edited row is highlighted.
        For i = 2 To 13
            gridPage9_1.Col = i
            gridPage9_1.Row = e.row
            gridPage9_1.BackColor = System.Drawing.Color.Yellow
        Next
    End Sub
    Private Sub SaveAge()

        Dim age As Short
        Dim GenderCode As Short
        Dim PrgTypeCode As Short
        Dim v As Object
        Dim col, row As Short

        ' Deleting first means a cell cleared in the grid leaves no old row behind. The filter
        ' values are joined straight into the SQL text.
        cn.Execute("Delete * from tbl_StudentAgeEnrolment where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & CStr(gYear))
        For col = 2 To 13
            For row = 6 To 32
                ' Row 6 gives age 15 and row 32 gives age 41.
                age = row + 9
                ' Even columns are gender 1 and odd columns are gender 2.
                Select Case col
                    Case 2, 4, 6, 8, 10, 12
                        GenderCode = 1
                    Case 3, 5, 7, 9, 11, 13
                        GenderCode = 2
                End Select
                ' Column pairs run through programme types 6, 7, 2, 4, 3 and 5, left to right.
                ' GetAge must use the same order.
                Select Case col
                    Case 2, 3
                        PrgTypeCode = 6
                    Case 4, 5
                        PrgTypeCode = 7
                    Case 6, 7
                        PrgTypeCode = 2
                    Case 8, 9
                        PrgTypeCode = 4
                    Case 10, 11
                        PrgTypeCode = 3
                    Case 12, 13
                        PrgTypeCode = 5
                End Select
                v = Nothing
                gridPage9_1.GetText(col, row, v)
                ' Empty cells and cells whose Val is 0 produce no row, so only nonzero counts are
                ' stored. Val also turns non-numeric text into 0.
                If Not v Is Nothing Then
                    If Val(v) <> 0 Then
                        ' For example, column 5, row 10 saves ProgrammeTypeCD 7, GenderCD 2, Age 19.
                        cn.Execute("Insert into tbl_StudentAgeEnrolment(CollegeEmisNumber,CampusEmisnumber,ProgrammeTypeCD,Age,GenderCD,SurveyYear,Quantity)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & PrgTypeCode & "," & age & "," & GenderCode & "," & CStr(gYear) & "," & Val(v) & ")")
                    End If
                End If
            Next
        Next
    End Sub

    Private Sub GetAge()

        Dim GridCol As Short
        Dim GridRow As Short
        rs = New ADODB.Recordset
        ' Uses the same college, campus and year filter as the delete in SaveAge.
        rs.Open("Select * from tbl_StudentAgeEnrolment where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & CStr(gYear), cn)
        Do While rs.EOF = False
            ' Inverse of SaveAge: age 19 goes to row 10.
            GridRow = rs.Fields("age").Value - 9
            ' A programme or gender code outside these cases leaves GridCol at the previous
            ' record's value, or 0 for the first record.
            Select Case rs.Fields("programmetypecd").Value
                Case 2
                    If rs.Fields("gendercd").Value = 1 Then GridCol = 6
                    If rs.Fields("gendercd").Value = 2 Then GridCol = 7
                Case 3
                    If rs.Fields("gendercd").Value = 1 Then GridCol = 10
                    If rs.Fields("gendercd").Value = 2 Then GridCol = 11
                Case 4
                    If rs.Fields("gendercd").Value = 1 Then GridCol = 8
                    If rs.Fields("gendercd").Value = 2 Then GridCol = 9
                Case 5
                    If rs.Fields("gendercd").Value = 1 Then GridCol = 12
                    If rs.Fields("gendercd").Value = 2 Then GridCol = 13
                Case 6
                    If rs.Fields("gendercd").Value = 1 Then GridCol = 2
                    If rs.Fields("gendercd").Value = 2 Then GridCol = 3
                Case 7
                    If rs.Fields("gendercd").Value = 1 Then GridCol = 4
                    If rs.Fields("gendercd").Value = 2 Then GridCol = 5
            End Select
            gridPage9_1.SetText(GridCol, GridRow, rs.Fields("quantity").Value)
            rs.MoveNext()
        Loop
        rs.Close()

    End Sub

    Public Sub PrintAll(ByVal value As Short)
        'This prints all
        Dim I As Short 'Row
        ' Unhides the header rows so the printout includes the campus number and title, then hides
        ' them again after PrintGrid.
        For I = 1 To 2
            gridPage9_1.Row = I
            gridPage9_1.RowHidden = False
        Next
        Call PrintGrid(gridPage9_1)
        I = 0
        For I = 1 To 2
            gridPage9_1.Row = I
            gridPage9_1.RowHidden = True
        Next
    End Sub

    Private Sub frmPage9_10_1_FormClosing_1(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' True only when the form closes other than through the navigation handlers, for example
        ' from the window's close box.
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub
End Class
