''' <summary>
''' Loads, edits and saves enrolment counts for registration type 11 in a spreadsheet grid, broken
''' down by programme, population group and gender. On load it hides the two header rows and opens
''' the connection. It then fills txtL4 with a control total, reads stored rows into the grid
''' through GetNCV and colours the grid total cell with Checktotals. Saving deletes every stored row
''' for the current college, campus, year and type, then reinserts non-zero cells, so the grid alone
''' defines that slice. Grid keystrokes turn Save yellow, and navigation buttons pass through
''' CheckSaveButton while clearing closingFlag so the close does not exit the application.
''' </summary>
Public Class frmPage9_1

    ''' <summary>
    ''' Used only inside GetNCV, which opens and closes it.
    ''' </summary>
    Private rs As ADODB.Recordset

    Public Sub frmPage9_1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Text = Formcaption("STUDENT ENROLMENT")
            gridPage8_2.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS)
            gridPage8_2.SetText(1, 2, "Student Information")
            ' Rows 1 and 2 hold the campus and title text for printing, so they stay hidden on
            ' screen and PrintAll shows them only while printing.
            For row As Short = 1 To 2
                gridPage8_2.Row = row
                gridPage8_2.RowHidden = True
            Next row
            gridPage8_2.Height = 381
            ' GetNCV queries through cn, so the connection is opened before the grid is filled.
            OpenCon()
            txtL4.Text = GetcontrolTotal(11)
            GetNCV(11)
            ' Runs last because it compares the filled grid total against txtL4.
            Checktotals()
        Catch ex As Exception
            ErrorMessage("frmPage9_1", Err.Description, "GetPage Routine", Err.Number)
        End Try
    End Sub

    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        ' Clearing the flag stops FormClosing from calling Application.Exit when Me.Close runs
        ' here. It is set back afterwards so a direct close still exits.
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) Then
            Me.Close()
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            PrintAll(1)
        Catch ex As Exception
            ErrorMessage("frmPage9_1", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) Then
            frmOtherProgrammes.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) Then
            frmPage9.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Totals are recoloured before writing, but a mismatch does not stop the save.
            Checktotals()
            SaveNCV(11)
            ' Marks the page as saved; the grid KeyDownEvent turns it yellow again.
            cmdSave.BackColor = System.Drawing.SystemColors.Control
        Catch ex As Exception
            ErrorMessage("frmPage9_1", Err.Description, "SavePage Routine", Err.Number)
        End Try
    End Sub

    Private Sub SaveNCV(ByRef n As Short)
        ' Delete-then-insert replaces the whole slice, so saving twice never duplicates rows and a
        ' cell cleared to empty or zero leaves no row.
        cn.Execute("Delete * from tbl_StudentPopulationGroupNCV where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and programmeregistrationtypeCd = " & n)

        ' Columns 3 to 12 are the ten group and gender cells and rows 6 to 24 are programmes;
        ' column 13 and row 25 are not stored.
        For col As Short = 3 To 12
            For row As Short = 6 To 24
                ' Rows 6 to 24 map to programme codes 1 to 19.
                Dim programme As Short = row - 5
                Dim gender As Short
                ' Each pair of columns is one population group. Even offsets from column 3 are gender
                ' 1 and odd offsets are gender 2. For example, column 8 gives offset 5, so gender 2
                ' and population group 3. GetNCV must keep the inverse mapping.
                Select Case col - 3
                    Case 0, 2, 4, 6, 8
                        gender = 1
                    Case 1, 3, 5, 7, 9
                        gender = 2
                End Select

                Dim popGroup As Short
                Select Case col - 3
                    Case 0, 1
                        popGroup = 1
                    Case 2, 3
                        popGroup = 2
                    Case 4, 5
                        popGroup = 3
                    Case 6, 7
                        popGroup = 4
                    Case 8, 9
                        popGroup = 5
                End Select

                Dim quantity
                quantity = Nothing
                gridPage8_2.GetText(col, row, quantity)
                ' Empty cells come back as Nothing and are skipped. Non-numeric text gives Val 0,
                ' so it is skipped too and zero is never stored.
                If Not quantity Is Nothing Then
                    If Val(quantity) <> 0 Then
                        cn.Execute("Insert into tbl_StudentPopulationGroupNCV(CollegeEmisNumber,CampusEmisnumber,ProgrammeRegistrationTypeCD,programmeNCVCD,PopulationGroupCD,GenderCD,SurveyYear,Quantity)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & n & "," & programme & "," & popGroup & "," & gender & "," & gYear & "," & Val(quantity) & ")")
                    End If
                End If
            Next row
        Next col
    End Sub

    Private Sub GetNCV(ByRef n As Short)
        rs = New ADODB.Recordset
        rs.Open("Select * from tbl_StudentPopulationGroupNCV where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and programmeregistrationtypeCD = " & n, cn, ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)
        While Not rs.EOF
            ' Programme code 1 lands in row 6 and code 19 in row 24, matching the rows SaveNCV
            ' walks.
            Dim row As Short = rs.Fields("programmeNCVCD").Value + 5
            Dim col As Short
            ' This is the inverse of the SaveNCV mapping: column is 2 × population group + gender,
            ' so group 3 with gender 2 lands in column 8. Row is the programme code plus 5.
            Select Case rs.Fields("populationgroupcd").Value
                Case 1
                    If rs.Fields("gendercd").Value = 1 Then col = 3
                    If rs.Fields("gendercd").Value = 2 Then col = 4
                Case 2
                    If rs.Fields("gendercd").Value = 1 Then col = 5
                    If rs.Fields("gendercd").Value = 2 Then col = 6
                Case 3
                    If rs.Fields("gendercd").Value = 1 Then col = 7
                    If rs.Fields("gendercd").Value = 2 Then col = 8
                Case 4
                    If rs.Fields("gendercd").Value = 1 Then col = 9
                    If rs.Fields("gendercd").Value = 2 Then col = 10
                Case 5
                    If rs.Fields("gendercd").Value = 1 Then col = 11
                    If rs.Fields("gendercd").Value = 2 Then col = 12
            End Select
            gridPage8_2.SetText(col, row, rs.Fields("quantity").Value)
            rs.MoveNext()
        End While
        rs.Close()

    End Sub

    Private Sub Checktotals()

        Dim tot2 = Nothing
        ' Cell (13,25) is read as the grid grand total. Both sides go through Val, so empty values
        ' count as 0.
        gridPage8_2.GetText(13, 25, tot2)
        ' For example, a control total of 120 against a grid total of 118 turns the cell red, and
        ' equal values turn it lime.
        If Val(txtL4.Text) <> Val(tot2) Then
            ' Row and Col select the active cell, and BackColor then applies to that cell only.
            gridPage8_2.Row = 25
            gridPage8_2.Col = 13
            gridPage8_2.BackColor = System.Drawing.Color.Red
        Else
            gridPage8_2.Row = 25
            gridPage8_2.Col = 13
            gridPage8_2.BackColor = System.Drawing.Color.Lime
        End If

    End Sub

  
    Private Sub gridPage8_2_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridPage8_2.KeyDownEvent
        cmdSave.BackColor = System.Drawing.Color.Yellow
    End Sub

    Public Sub PrintAll(ByVal value As Short)
        ' Shows the header rows so the printout carries the campus EMIS number and title, then
        ' hides them again after printing.
        For row As Short = 1 To 2
            gridPage8_2.Row = row
            gridPage8_2.RowHidden = False
        Next row
        PrintGrid(gridPage8_2)
        For row As Short = 1 To 2
            gridPage8_2.Row = row
            gridPage8_2.RowHidden = True
        Next row

    End Sub

   
    Private Sub frmPage9_1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The flag is True unless a navigation button is closing the form, so a direct close ends
        ' the whole application.
        If closingFlag Then
            Application.Exit()
        End If
    End Sub
End Class
