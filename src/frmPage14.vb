Public Class frmPage14
    ''' <summary>
    ''' Recordset used only by GetSNE, which creates a new one on each call and closes it after
    ''' reading.
    ''' </summary>
    Private rs As ADODB.Recordset
    Public Sub frmPage14_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The connection may have been closed by the page shown before this one.
        OpenCon()
        ' Column 2, row 6 is the first data cell.
        gridPage9_1.SetActiveCell(2, 6)
        Try
            Me.Text = Formcaption("STUDENT INFORMATION")
            gridPage9_1.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS)
            gridPage9_1.SetText(1, 2, "Student SNE Information")
            Dim I As Int16
            ' Rows 1 and 2 hold the campus number and the title. They are hidden on screen, and
            ' PrintAll shows them only while the sheet prints.
            For I = 1 To 2
                gridPage9_1.Row = I
                gridPage9_1.RowHidden = True
            Next
            gridPage9_1.Height = 600
            ' Only cells that have a saved record are filled. Every other cell keeps whatever the
            ' grid already held.
            GetSNE()
        Catch ex As Exception
            Call ErrorMessage("frmPage9_10_1", Err.Description, "GetPage Routine", Err.Number)
        End Try

    End Sub

    Private Sub cmdMenu_Click(sender As Object, e As System.EventArgs) Handles cmdMenu.Click
        ' The flag is cleared so that the FormClosing handler, reached through Me.Close, does not
        ' exit the application. It is set back to True afterwards, so any other way of closing the
        ' window ends the program. The next form opens only when CheckSaveButton returns True.
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As System.EventArgs) Handles cmdNext.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmPage13.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(sender As Object, e As System.EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmPage9_10_1.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            ' Passing 1 makes PrintAll call PrintSheet(True).
            PrintAll(1)
        Catch ex As Exception
            Call ErrorMessage("frmPage14", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As System.EventArgs) Handles cmdSave.Click
        ' The delete and the inserts are kept or undone together. The colour is reset only after
        ' the save, so the yellow marker set by a key press in the grid stays if the save fails.
        cn.BeginTrans()
        Try
            SaveSNE()
            cn.CommitTrans()
            cmdSave.BackColor = SystemColors.Control
        Catch ex As Exception
            cn.RollbackTrans()
            Call ErrorMessage("frmPage14", Err.Description, "SavePage Routine", Err.Number)
        End Try
    End Sub

    Private Sub gridPage9_1_KeyDownEvent(sender As Object, e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridPage9_1.KeyDownEvent
        ' Any key press in the grid turns the save button yellow to mark unsaved changes.
        ' cmdSave_Click clears the colour after a successful commit.
        cmdSave.BackColor = Color.Yellow
    End Sub

    Private Sub SaveSNE()
        ' All rows for this college, campus and year are removed first, and then only the non-zero
        ' cells are inserted again. A cell cleared or set to zero therefore loses its record on
        ' save.
        cn.Execute("Delete * from tbl_SNEStudentEnrolment where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear)
        Dim disabilitycd, gendercd, programmetypecd As Int16
        Dim col, row As Int16
        Dim value As Object
        ' This visits 10 columns by 16 rows, so 160 cells are checked on every save.
        For col = 2 To 11
            For row = 6 To 21
                ' Rows 6 to 21 hold disability codes 1 to 16. GetSNE adds 5 to get the row back.
                disabilitycd = row - 5
                ' Grid columns 2 to 11 pair up. The first column of each pair gives code 1 and the
                ' second gives code 2. For example, column 7 gives col - 2 = 5, so the code is 2.
                Select Case col - 2
                    Case 0, 2, 4, 6, 8
                        gendercd = 1
                    Case 1, 3, 5, 7, 9
                        gendercd = 2
                End Select
                ' Each column pair gets its own code: columns 2-3 get 1, 4-5 get 2, 6-7 get 4, 8-9
                ' get 3 and 10-11 get 5. GetSNE maps these codes back to the same columns.
                Select Case col - 2
                    Case 0, 1
                        programmetypecd = 1
                    Case 2, 3
                        programmetypecd = 2
                    Case 4, 5
                        programmetypecd = 4
                    Case 6, 7
                        programmetypecd = 3
                    Case 8, 9
                        programmetypecd = 5
                End Select
                value = Nothing
                gridPage9_1.GetText(col, row, value)
                ' Val reads leading digits and turns blank or non-numeric text into 0, so those
                ' cells store nothing. For example, text "12abc" stores 12.
                If Val(value) <> 0 Then
                    cn.Execute("Insert into tbl_SNEStudentEnrolment(CollegeEmisNumber,CampusEmisnumber,ProgrammeTypeCD,DisabilityCD,GenderCD,SurveyYear,Quantity)VALUES(" & gCollegeEMIS & "," &
                                gCampusEMIS & "," & programmetypecd & "," & disabilitycd & "," & gendercd & "," & gYear & "," & Val(value) & ")")
                End If
            Next
        Next
    End Sub


    Private Sub GetSNE()


        Dim Col As Int16
        rs = New ADODB.Recordset
        Dim Row As Int16

        rs.Open("Select * from tbl_SNEStudentEnrolment where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear, cn)
        Do Until rs.EOF
            ' This is the reverse of SaveSNE's row - 5. For example, disability code 3 goes to row
            ' 8.
            Row = rs.Fields("disabilityCD").Value + 5

            ' Programme and gender codes choose the column in the same pairs SaveSNE writes. For
            ' example, programme 4 with gender 2 gives column 7, and programme 3 with gender 1
            ' gives column 8.
            Select Case rs.Fields("programmetypecd").Value
                Case 1
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            Col = 2
                        Case 2
                            Col = 3
                    End Select
                Case 2
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            Col = 4
                        Case 2
                            Col = 5
                    End Select
                Case 3
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            Col = 8
                        Case 2
                            Col = 9
                    End Select

                Case 4
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            Col = 6
                        Case 2
                            Col = 7
                    End Select
                Case 5
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            Col = 10
                        Case 2
                            Col = 11
                    End Select
            End Select


            ' The stored quantity is written as the cell's text. It is read back and saved by
            ' SaveSNE through GetText and Val.
            gridPage9_1.SetText(Col, Row, rs.Fields("quantity").Value)
            rs.MoveNext()
        Loop
        ' The recordset is closed after the loop, so the next GetSNE call can safely assign a
        ' fresh one.
        rs.Close()

    End Sub

    Sub PrintAll(value As Int16)

        Dim Row As Int16
        ' The header rows are unhidden only for printing, so the printed sheet carries the campus
        ' number and title. They are hidden again afterwards to match what frmPage14_Load set.
        For Row = 1 To 2
            gridPage9_1.Row = Row
            gridPage9_1.RowHidden = False
        Next
        Row = 0

        ' A value of 1 prints with PrintSheet(True). Any other value calls PrintSheet with no
        ' argument.
        If value = 1 Then
            gridPage9_1.PrintSheet(True)
        Else
            gridPage9_1.PrintSheet()
        End If


        Row = 0
        For Row = 1 To 2
            gridPage9_1.Row = Row
            gridPage9_1.RowHidden = True
        Next

    End Sub
    
    Private Sub cmdDisabilities_Click(sender As Object, e As System.EventArgs) Handles cmdDisabilities.Click
        ' ShowDialog is modal, so this form waits until frmDisabilities is closed.
        frmDisabilities.ShowDialog()
    End Sub

    Private Sub frmPage14_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The flag is False only while a navigation button is closing this form to open another.
        ' Every other close exits the whole application.
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub
End Class
