' Loads, edits and saves one campus's student enrolment counts, held in an ADO table keyed by
' college, campus and survey year, through a spreadsheet grid. On load the grid is filled from the
' table: rows 6 to 17 stand for OrganisingFieldCD 1 to 12, and columns 3 to 12 stand for
' population group and gender pairs. The grand total cell is then coloured against a control
' total. Saving rebuilds the table rows for the current key from the grid. Key presses turn the
' save button yellow, and the navigation buttons use CheckSaveButton and closingFlag before
' switching forms.
Imports ADODB

Public Class frmPage12_2
    'ensure that forms and data input terminology are based on a student based approach

    Dim rs As Recordset

    Sub frmPage12_2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' OpenCon runs first because GetOccupations reads through cn.
        OpenCon()
        txtOC.Text = GetcontrolTotal(14)
        Me.Text = Formcaption("STUDENT ENROLMENT")
        gridPage12_1.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS)
        gridPage12_1.SetText(1, 2, "Student Enrolment Information")

        ' Rows 1 and 2 hold the header text. They stay hidden on screen, and PrintAll shows them
        ' only while printing.
        Dim i As Int16
        For i = 1 To 2
            gridPage12_1.Row = i : gridPage12_1.RowHidden = True
        Next

        gridPage12_1.Height = 270
        GetOccupations()
        ' Checktotals runs after txtOC is set and the grid is filled, so the colour matches the
        ' loaded data.
        Checktotals()
    End Sub

    Private Sub cmdMenu_Click(sender As Object, e As EventArgs) Handles cmdMenu.Click
        ' closingFlag is cleared so that Me.Close does not reach Application.Exit in FormClosing.
        ' It is set back to True afterwards, also when CheckSaveButton returns False and the form
        ' stays open.
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
            Me.Close()
        End If : closingFlag = True
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        ' Same closingFlag handling as cmdMenu_Click.
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmPage9_10.Show()
            Me.Close()
        End If : closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(sender As Object, e As EventArgs) Handles cmdPrevious.Click
        ' Same closingFlag handling as cmdMenu_Click.
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmPage12_1.Show()
            Me.Close()
        End If : closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(sender As Object, e As EventArgs) Handles cmdPrintPage.Click
        Try
            Call PrintAll(1)
        Catch ex As Exception
            ErrorMessage("frmPage12_2", Err.Description, "Print Routine", Err.Number)
        End Try

    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            Checktotals()
            SaveOccupations()
            ' Restoring the default colour marks the page as saved, until a key press turns the
            ' button yellow again.
            cmdSave.BackColor = SystemColors.Control
        Catch ex As Exception
            ErrorMessage("frmPage12_1", Err.Description, "SavePage Routine", Err.Number)
        End Try

    End Sub

    Private Sub cmdSave_KeyDown(sender As Object, e As KeyEventArgs) Handles cmdSave.KeyDown
        cmdSave.BackColor = Color.Yellow
    End Sub

    Private Sub gridPage12_1_KeyDownEvent(sender As Object, e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridPage12_1.KeyDownEvent
        cmdSave.BackColor = Color.Yellow
    End Sub

    Private Sub SaveOccupations()
        ' All rows for the key are deleted before the inserts, so a cell cleared in the grid drops
        ' out of the table instead of keeping its old value.
        cn.Execute("Delete * from tbl_StudentPopulationGroupOcc where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear)
        Dim occ, gender, PopCode As Int16, cellValue
        For ColPosition As Int16 = 3 To 12
            For RowPosition As Int16 = 6 To 17
                ' Row 6 gives OrganisingFieldCD 1 and row 17 gives 12, which reverses
                ' GetOccupations' row = code + 5.
                occ = RowPosition - 5
                ' Columns come in pairs. The pair sets the population group, and odd or even sets the
                ' gender. For example, column 8 stores PopulationGroupCD 3 and GenderCD 2, and
                ' GetOccupations maps that back to column 8.
                Select Case ColPosition
                    Case 3, 5, 7, 9, 11 : gender = 1
                    Case 4, 6, 8, 10, 12 : gender = 2
                End Select
                Select Case ColPosition
                    Case 3, 4 : PopCode = 1
                    Case 5, 6 : PopCode = 2
                    Case 7, 8 : PopCode = 3
                    Case 9, 10 : PopCode = 4
                    Case 11, 12 : PopCode = 5
                End Select
                ' cellValue is reset on each pass, so the check below never sees the previous
                ' cell's text.
                cellValue = Nothing
                gridPage12_1.GetText(ColPosition, RowPosition, cellValue)
                If Not cellValue Is Nothing Then
                    ' Val gives 0 for blank or non-numeric text, so such cells are not stored.
                    If Val(cellValue) <> 0 Then

                        cn.Execute("Insert into tbl_StudentPopulationGroupOcc(CollegeEmisNumber,CampusEmisnumber,OrganisingFieldCD,PopulationGroupCD,GenderCD,SurveyYear,Quantity)" & _
                                    "VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & occ & "," & PopCode & "," & gender & "," & gYear & "," & Val(cellValue) & ")")
                    End If
                End If

            Next
        Next

    End Sub

    Private Sub GetOccupations()
        Dim col As Int16
        rs = New Recordset
        rs.Open("Select * from tbl_StudentPopulationGroupOcc where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear, cn)

        Do Until rs.EOF
            ' OrganisingFieldCD 1 lands on row 6.
            Dim row As Int16 = rs.Fields("OrganisingFieldCD").Value + 5
            ' Picks the column from group and gender. For example, group 4 with gender 1 gives
            ' column 9.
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
            gridPage12_1.SetText(col, row, rs.Fields("quantity").Value)

            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    ''' <summary>
    ''' Compares txtOC with the grid cell at column 13, row 18. The cell turns red when they differ
    ''' and lime when they match. Val treats an empty value as 0, so txtOC "120" against a blank
    ''' cell gives red.
    ''' </summary>
    Private Sub Checktotals()
        Dim CompTotal
        gridPage12_1.GetText(13, 18, CompTotal)

        If Not Val(txtOC.Text) = Val(CompTotal) Then
            gridPage12_1.Row = 18 : gridPage12_1.Col = 13 : gridPage12_1.BackColor = Color.Red
        Else
            gridPage12_1.Row = 18 : gridPage12_1.Col = 13 : gridPage12_1.BackColor = Color.Lime
        End If
    End Sub

    Sub PrintAll(ByVal value As Int16)
        For i As Int16 = 1 To 2
            gridPage12_1.Row = i : gridPage12_1.RowHidden = False
        Next

        ' A value of 1 calls PrintSheet(True). Any other value switches to landscape first.
        If value = 1 Then
            gridPage12_1.PrintSheet(True)
        Else

            gridPage12_1.PrintOrientation = FPSpread.PrintOrientationConstants.PrintOrientationLandscape

            gridPage12_1.PrintSheet()
        End If

        ' The header rows are hidden again after printing, so the on-screen layout is restored.
        For i As Int16 = 1 To 2
            gridPage12_1.Row = i : gridPage12_1.RowHidden = True
        Next
    End Sub

    Private Sub frmPage12_2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' closingFlag is True only when the form is closed other than through the navigation
        ' buttons, and then the whole application ends.
        If closingFlag = True Then Application.Exit()
    End Sub
End Class
