Public Class frmPage8

    Private rs As ADODB.Recordset

    Sub frmPage8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Rows 1 and 2 carry the campus and title text for printing only, so they are hidden
            ' on screen and shown again by PrintAll.
            Me.Text = Formcaption("STUDENT ENROLMENT")

            gridNCV.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS)
            gridNCV.SetText(1, 2, "Student Information")

            Dim k As Short
            For k = 1 To 2
                gridNCV.Row = k
                gridNCV.RowHidden = True
            Next k

            ' 24 rows of 16 pixels, 384 in all.
            gridNCV.Height = 24 * 16
            ' The connection must be open before the control total and stored counts are read.
            OpenCon()
            txtL2.Text = GetcontrolTotal(9)
            GetNCV(9)

            Checktotals()

        Catch ex As Exception
            ErrorMessage("frmPage8", Err.Description, "GetPage Routine", Err.Number)
        End Try
    End Sub

    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        closingFlag = False
        ' closingFlag is False only while this form closes itself, so FormClosing does not end the
        ' application. It is set back to True so the window's close box still exits, and so does a
        ' cancelled move.
        If CheckSaveButton(cmdSave, Me) = True Then
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmPage9.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmPage6_1.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            PrintAll(1)
        Catch ex As Exception
            ErrorMessage("frmLecQualifications2", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Recolours the grand total before saving, so the colour matches what is stored.
            Checktotals()
            SaveNCV(9)
            ' Clears the yellow that a grid keystroke sets to flag unsaved edits.
            cmdSave.BackColor = System.Drawing.SystemColors.Control
        Catch ex As Exception
            ErrorMessage("frmPage5", Err.Description, "SavePage Routine", Err.Number)
        End Try
    End Sub
    Private Sub SaveNCV(ByRef n As Short)
        'delete all the records for the colleg,campus,programme registration type
        cn.Execute("Delete * from tbl_StudentPopulationGroupNCV where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and programmeregistrationtypeCd = " & n)

        Dim row As Short
        Dim mins As Short

        ' Rows come in pairs per population group: offset 0 and 1 are group 1, up to 8 and 9 for
        ' group 5. Even offsets are gender 1, odd ones gender 2. For example, row 8 is offset 5,
        ' which gives group 3, gender 2. Column 6 is programme 1 and column 24 is programme 19.
        For row = 3 To 12 ' The rows in the spread
            For col As Short = 6 To 24
                Dim pg As Short
                Dim pop As Short = col - 5
                Select Case row - 3
                    Case 0, 2, 4, 6, 8
                        pg = 1
                    Case 1, 3, 5, 7, 9
                        pg = 2
                End Select
                Select Case row - 3
                    Case 0, 1
                        mins = 1
                    Case 2, 3
                        mins = 2
                    Case 4, 5
                        mins = 3
                    Case 6, 7
                        mins = 4
                    Case 8, 9
                        mins = 5
                End Select

                Dim v As Object = Nothing
                gridNCV.GetText(row, col, v)
                ' Blank and zero cells store no row, so they load back as blank.
                If v IsNot Nothing Then
                    If Val(v) <> 0 Then
                        cn.Execute("Insert into tbl_StudentPopulationGroupNCV(CollegeEmisNumber,CampusEmisnumber,ProgrammeRegistrationTypeCD,programmeNCVCD,PopulationGroupCD,GenderCD,SurveyYear,Quantity)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & n & "," & pop & "," & mins & "," & pg & "," & gYear & "," & Val(v) & ")")
                    End If
                End If
            Next
        Next
    End Sub
    Private Sub GetNCV(ByRef n As Short)
        rs = New ADODB.Recordset
        rs.Open("Select * from tbl_StudentPopulationGroupNCV where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and programmeregistrationtypeCD = " & n, cn)
        While rs.EOF = False

            ' This must stay the exact inverse of the row and column mapping in SaveNCV.
            Dim col As Short = rs.Fields("programmeNCVCD").Value + 5
            Dim row As Short

            Select Case rs.Fields("populationgroupcd").Value
                Case 1 'african
                    If rs.Fields("gendercd").Value = 1 Then row = 3
                    If rs.Fields("gendercd").Value = 2 Then row = 4
                Case 2 'colored
                    If rs.Fields("gendercd").Value = 1 Then row = 5
                    If rs.Fields("gendercd").Value = 2 Then row = 6
                Case 3 'indian
                    If rs.Fields("gendercd").Value = 1 Then row = 7
                    If rs.Fields("gendercd").Value = 2 Then row = 8
                Case 4 'white
                    If rs.Fields("gendercd").Value = 1 Then row = 9
                    If rs.Fields("gendercd").Value = 2 Then row = 10
                Case 5
                    If rs.Fields("gendercd").Value = 1 Then row = 11
                    If rs.Fields("gendercd").Value = 2 Then row = 12

            End Select
            gridNCV.SetText(row, col, rs.Fields("quantity").Value)

            rs.MoveNext()
        End While
        rs.Close()
    End Sub

    Private Sub Checktotals()
        Dim v As Object = Nothing
        gridNCV.GetText(13, 25, v)
        ' Val turns a blank into 0, so two blank totals count as balanced and show green.
        If Val(txtL2.Text) <> Val(v) Then

            gridNCV.Row = 25
            gridNCV.Col = 13
            gridNCV.BackColor = Color.Red
        Else
            gridNCV.Row = 25
            gridNCV.Col = 13
            gridNCV.BackColor = Color.Lime
        End If
    End Sub


    Private Sub gridNCV_KeyDownEvent(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridNCV.KeyDownEvent
        cmdSave.BackColor = Color.Yellow
    End Sub

    Public Sub PrintAll(ByVal value As Short)
        Dim k As Short
        For k = 1 To 2
            gridNCV.Row = k
            gridNCV.RowHidden = False
        Next k
        PrintGrid(gridNCV)

        For k = 1 To 2
            gridNCV.Row = k
            gridNCV.RowHidden = True
        Next k

    End Sub

    Private Sub frmPage8_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub
End Class
