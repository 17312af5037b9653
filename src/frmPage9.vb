' Shows and stores student counts for one college campus and survey year, with registration type
' 10, in a grid of programmes by population group and gender. On load the two caption rows are
' filled and hidden, the connection is opened, a control total goes into txtL3, and GetNCV fills
' the grid from tbl_StudentPopulationGroupNCV. Checktotals then colours the total cell. SaveNCV
' replaces the stored rows with the current grid contents. The navigation buttons switch forms
' only when CheckSaveButton returns True, and they clear closingFlag around Close so that
' FormClosing does not end the application.
Imports ADODB
Public Class frmPage9
    Private rs As Recordset

    Public Sub frmPage9_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            Me.Text = modGeneral.Formcaption("STUDENT ENROLMENT")

            ' Rows 1 and 2 hold caption text that is hidden on screen and shown only while
            ' PrintAll prints the grid.
            gridNCV.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS)

            gridNCV.SetText(1, 2, "Student Information")

            Dim r As Int16
            For r = 1 To 2
                gridNCV.Row = r
                gridNCV.RowHidden = True
            Next

            gridNCV.Height = 383

            ' GetNCV opens its recordset on cn, so the connection is opened before the grid is
            ' loaded.
            OpenCon()

            txtL3.Text = modGeneral.GetcontrolTotal(10)
            Call GetNCV(10)
            ' Runs after GetNCV, so the colour reflects the loaded counts.
            Call Checktotals()
        Catch ex As Exception
            ErrorMessage("frmPage8", Err.Description, "GetPage Routine", Err.Number)
        End Try
    End Sub
    Private Sub cmdMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMenu.Click
        ' With closingFlag False, the FormClosing raised by Me.Close does not call
        ' Application.Exit. The flag is set back to True afterwards, whether or not the form
        ' switched.
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) Then
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) Then
            frmPage9_1.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) Then
            frmPage8.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrintPage.Click
        Try
            PrintAll(1)
        Catch ex As Exception
            ErrorMessage("frmPage9", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            ' Refreshes the total colour before saving, but a mismatch does not stop the save.
            Call Checktotals()
            SaveNCV(10)
            ' Clears the yellow that gridNCV_KeyDownEvent sets on any key press.
            cmdSave.BackColor = SystemColors.Control
        Catch ex As Exception
            ErrorMessage("frmPage5", Err.Description, "SavePage Routine", Err.Number)
        End Try
    End Sub
    ''' <summary>
    ''' Reads columns 3 to 12 and rows 6 to 24 and maps each cell to a programme, population group
    ''' and gender. For example, column 8, row 24 has offset 5, which gives gender 2 and group 3,
    ''' and programme 19.
    ''' </summary>
    Private Sub SaveNCV(ByRef n As Int16)
        Dim col, row, programme, gender, popGrp As Int16

        'delete tbl_pop
        cn.Execute("Delete * from tbl_StudentPopulationGroupNCV where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and programmeregistrationtypeCd = " & n)
        ' The delete runs first, so a cell that is now blank or zero leaves no stored row behind.
        For col = 3 To 12
            For row = 6 To 24
                Dim quantity As Object

                ' Row 6 maps to programme 1 and row 24 to programme 19, which is the inverse of
                ' GetNCV's code + 5.
                programme = (row - 6) + 1

                ' Even column offsets are gender 1 and odd offsets are gender 2.
                Select Case col - 3
                    Case 0, 2, 4, 6, 8
                        gender = 1
                    Case 1, 3, 5, 7, 9
                        gender = 2
                End Select

                ' Each pair of adjacent columns shares one group, so offsets 0–1 are group 1 and
                ' offsets 8–9 are group 5.
                Select Case col - 3
                    Case 0, 1
                        popGrp = 1
                    Case 2, 3
                        popGrp = 2
                    Case 4, 5
                        popGrp = 3
                    Case 6, 7
                        popGrp = 4
                    Case 8, 9
                        popGrp = 5
                End Select

                ' Reset for every cell, so the Nothing test below applies only to this cell's
                ' read.
                quantity = Nothing
                gridNCV.GetText(col, row, quantity)

                If Not quantity Is Nothing Then
                    ' Val gives 0 for blank or non-numeric text, so such cells insert nothing.
                    ' Text with a leading number, such as "12abc", is stored as 12.
                    If Val(quantity) <> 0 Then
                        'insert
                        cn.Execute("Insert into tbl_StudentPopulationGroupNCV(CollegeEmisNumber,CampusEmisnumber,ProgrammeRegistrationTypeCD,programmeNCVCD,PopulationGroupCD,GenderCD,SurveyYear,Quantity)" & _
                                   "VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & n & "," & programme & "," & popGrp & "," & gender & "," & gYear & "," & Val(quantity) & ")")

                    End If

                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reverses the SaveNCV mapping. Programme code plus 5 gives the grid row, so code 1 goes to
    ''' row 6. Group and gender give the column, so group 3, gender 2 goes to column 8.
    ''' </summary>
    Private Sub GetNCV(ByRef n As Int16)
        Dim col, row As Int16
        rs = New Recordset
        ' Uses the same college, campus, year and type filter as the delete in SaveNCV.
        rs.Open("Select * from tbl_StudentPopulationGroupNCV where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and programmeregistrationtypeCD = " & n, cn)
        Do While Not rs.EOF
            row = rs.Fields("programmeNCVCD").Value + 5

            ' A group outside 1 to 5, or a gender outside 1 to 2, leaves col at the previous
            ' record's value.
            Select Case rs.Fields("populationgroupcd").Value
                Case 1
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            col = 3
                        Case 2
                            col = 4
                    End Select
                Case 2
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            col = 5
                        Case 2
                            col = 6
                    End Select
                Case 3
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            col = 7
                        Case 2
                            col = 8
                    End Select
                Case 4
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            col = 9
                        Case 2
                            col = 10
                    End Select
                Case 5
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            col = 11
                        Case 2
                            col = 12
                    End Select
            End Select

            ' Only cells that have a stored record are written. Other cells keep what the grid
            ' already held.
            gridNCV.SetText(col, row, rs.Fields("quantity").Value)

            rs.MoveNext()
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Compares Val of txtL3 with cell column 13, row 25. The cell turns red when they differ and
    ''' lime when they match, so two blanks, both 0, count as a match.
    ''' </summary>
    Private Sub Checktotals()
        Dim value1 As Object = Nothing
        gridNCV.GetText(13, 25, value1)
        If Val(txtL3.Text) <> Val(value1) Then
            ' Setting Row and Col chooses the cell that the BackColor assignment colours.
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
        ' Marks unsaved edits. Only a successful cmdSave_Click turns the button back to the
        ' control colour.
        cmdSave.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Unhides the caption rows just for printing, then hides them again so the on-screen layout
    ''' matches the layout after load.
    ''' </summary>
    Public Sub PrintAll(ByVal value As Int16)
        Dim r As Int16
        For r = 1 To 2
            gridNCV.Row = r
            gridNCV.RowHidden = False
        Next
        PrintGrid(gridNCV)
        r = 0

        For r = 1 To 2
            gridNCV.Row = r
            gridNCV.RowHidden = True
        Next
    End Sub

    Private Sub frmPage9_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' closingFlag stays True unless a navigation button is closing the form, so closing the
        ' window directly ends the whole application.
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub
End Class
