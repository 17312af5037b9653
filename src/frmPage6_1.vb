' Loads, checks and saves student counts for three programme registration types (codes 4, 5 and 6)
' in one spreadsheet grid, where each type has its own block of rows, one row per vocational field
' and one column per population group and gender pair. On load, the control totals are read into
' three text boxes, Get191 fills each block from tbl_StudentPopulationGroup191, and Checktotals
' colours each block's total cell by comparing it with its control total. On save, Save191
' replaces each type's stored rows with the non-zero grid cells. The navigation buttons share
' closingFlag with FormClosing, so that moving to another page does not end the application.
Imports ADODB
Public Class frmPage6_1
    Private rs As ADODB.Recordset

    Sub frmPage6_1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim i As Int16
            Me.Text = Formcaption("STUDENT ENROLMENT")
            ' Rows 1 and 2 hold a campus and title header that stays hidden on screen; PrintAll
            ' shows it only while printing.
            gridPage6_2.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS)
            gridPage6_2.SetText(1, 2, "Student Information")
            For i = 1 To 2
                gridPage6_2.Row = i : gridPage6_2.RowHidden = True
            Next
            '-----------------Control Totals-----------------------
            OpenCon()
            ' These three control totals belong to types 4, 5 and 6 in that order; Checktotals
            ' compares them with the grid totals in rows 12, 23 and 34.
            txtN3.Text = GetcontrolTotal(4)
            txtN4.Text = GetcontrolTotal(5)
            txtN5.Text = GetcontrolTotal(6)
            '----------------Programme Registration types:------------------
            Get191(4, 5)
            Get191(5, 16)
            Get191(6, 27)
            ' This runs after both the text boxes and the grid are filled, so the colours reflect
            ' the loaded data.
            Checktotals()
            gridPage6_2.Height = 562
        Catch ex As Exception
            ErrorMessage("frmPage3", Err.Description, "GetPage Routine", Err.Number)
        End Try
    End Sub
    Private Sub cmdMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMenu.Click

        ' The flag is cleared so that Me.Close does not reach Application.Exit in FormClosing, and
        ' it is set again afterwards for a close by the user.
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) Then
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) Then
            frmPage8.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub
    Private Sub cmdPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) Then
            frmPage5.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub


    Private Sub cmdPrintPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            PrintAll(1)
        Catch ex As Exception
            ErrorMessage("frmPage6", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub





    Private Sub gridPage6_2_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridPage6_2.KeyDownEvent
        ' Yellow marks the page as having unsaved edits; a successful save in cmdSave_Click resets
        ' it.
        cmdSave.BackColor = Color.Yellow
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Checktotals()
            ' The rows and offset must match Get191: rows 6 to 11 minus 5 give field codes 1 to 6,
            ' and the same holds for rows 17 to 22 and rows 28 to 33.
            Save191(4, 6, 11, 5)
            Save191(5, 17, 22, 16)
            Save191(6, 28, 33, 27)
            cmdSave.BackColor = SystemColors.Control
        Catch ex As Exception
            ErrorMessage("frmPage6_1", Err.Description, "SavePage Routine", Err.Number)
        End Try

    End Sub

    Private Sub Save191(ByRef n As Int16, ByRef valRowStart As Int16, ByRef valRowEnd As Int16, ByRef rowSubtract As Int16)
        Dim qty As Object
        Dim i As Int16
        Dim gender As Int16
        Dim MainCol As Int16 'Grid column
        Dim popGroup As Int16 'Population group
        Dim row As Int16
        ' All stored rows for this type are deleted first, so a cell that was cleared in the grid
        ' no longer remains in the table after the block is rewritten.
        cn.Execute("Delete * from tbl_StudentPopulationGroup191 where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and programmeregistrationtypeCd = " & n & "")
        For MainCol = 3 To 12
            For row = valRowStart To valRowEnd
                i = row - rowSubtract
                qty = Nothing
                ' Columns 3 to 12 come in pairs. An even offset gives gender 1 and an odd offset
                ' gives gender 2, and each pair is one population group. For example, column 8 has
                ' offset 5, which gives gender 2 and population group 3.
                Select Case MainCol - 3
                    Case 0, 2, 4, 6, 8 : gender = 1
                    Case 1, 3, 5, 7, 9 : gender = 2
                End Select
                Select Case MainCol - 3
                    Case 0, 1 : popGroup = 1
                    Case 2, 3 : popGroup = 2
                    Case 4, 5 : popGroup = 3
                    Case 6, 7 : popGroup = 4
                    Case 8, 9 : popGroup = 5
                End Select
                If n = 4 Then gridPage6_2.GetText(MainCol, row, qty)
                If n = 5 Then gridPage6_2.GetText(MainCol, row, qty)
                If n = 6 Then gridPage6_2.GetText(MainCol, row, qty)
                If qty Is Nothing = False Then
                    ' Blank and zero cells are not inserted, so the table holds only non-zero
                    ' counts.
                    If Val(qty) <> 0 Then
                        cn.Execute("Insert into tbl_StudentPopulationGroup191(CollegeEmisNumber,CampusEmisnumber,ProgrammeRegistrationTypeCD,VocationalField191CD,PopulationGroupCD,GenderCD,SurveyYear,Quantity)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & n & "," & i & "," & popGroup & "," & gender & "," & gYear & "," & Val(qty) & ")")
                    End If
                End If
            Next
        Next


    End Sub
    Private Sub Get191(ByRef n As Int16, ByRef RowsToskip As Int16)

        Dim MainCol As Int16
        Dim row As Int16
        rs = New ADODB.Recordset
        rs.Open("Select * from tbl_StudentPopulationGroup191 where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and programmeregistrationtypeCD = " & n & "", cn)
        Do Until rs.EOF
            ' For example, a record with field code 3 and a skip of 16 is written to row 19.
            row = rs.Fields("VocationalField191CD").Value + RowsToskip
            ' If a record's population group is not 1 to 5, or its gender is not 1 or 2, MainCol
            ' keeps the value set for the previous record.
            Select Case rs.Fields("populationgroupcd").Value
                Case 1
                    If rs.Fields("gendercd").Value = 1 Then MainCol = 3
                    If rs.Fields("gendercd").Value = 2 Then MainCol = 4
                Case 2
                    If rs.Fields("gendercd").Value = 1 Then MainCol = 5
                    If rs.Fields("gendercd").Value = 2 Then MainCol = 6
                Case 3
                    If rs.Fields("gendercd").Value = 1 Then MainCol = 7
                    If rs.Fields("gendercd").Value = 2 Then MainCol = 8
                Case 4
                    If rs.Fields("gendercd").Value = 1 Then MainCol = 9
                    If rs.Fields("gendercd").Value = 2 Then MainCol = 10
                Case 5
                    If rs.Fields("gendercd").Value = 1 Then MainCol = 11
                    If rs.Fields("gendercd").Value = 2 Then MainCol = 12
            End Select
            If n = 4 Then gridPage6_2.SetText(MainCol, row, rs.Fields("quantity").Value)
            If n = 5 Then gridPage6_2.SetText(MainCol, row, rs.Fields("quantity").Value)
            If n = 6 Then gridPage6_2.SetText(MainCol, row, rs.Fields("quantity").Value)

            rs.MoveNext()
        Loop
        rs.Close()

    End Sub
    Private Sub Checktotals()
        Dim sum1 As Object = Nothing
        Dim sum2 As Object = Nothing
        Dim sum3 As Object = Nothing
        Dim sum4 As Object = Nothing
        Dim sum5 As Object = Nothing
        Dim sum6 As Object = Nothing

        ' Column 13 holds the total for each block, in rows 12, 23 and 34.
        gridPage6_2.GetText(13, 12, sum1)
        gridPage6_2.GetText(13, 23, sum2)
        gridPage6_2.GetText(13, 34, sum3)

        ' A total cell turns red when it differs from its control total and lime when the two
        ' match.
        If Val(txtN3.Text) <> Val(sum1) Then
            gridPage6_2.Row = 12
            gridPage6_2.Col = 13
            gridPage6_2.BackColor = Color.Red
        Else
            gridPage6_2.Row = 12
            gridPage6_2.Col = 13
            gridPage6_2.BackColor = Color.Lime
        End If

        If Val(txtN4.Text) <> Val(sum2) Then
            gridPage6_2.Row = 23
            gridPage6_2.Col = 13
            gridPage6_2.BackColor = Color.Red
        Else
            gridPage6_2.Row = 23
            gridPage6_2.Col = 13
            gridPage6_2.BackColor = Color.Lime
        End If

        If Val(txtN5.Text) <> Val(sum3) Then
            gridPage6_2.Row = 34
            gridPage6_2.Col = 13
            gridPage6_2.BackColor = Color.Red
        Else
            gridPage6_2.Row = 34
            gridPage6_2.Col = 13
            gridPage6_2.BackColor = Color.Lime
        End If
    End Sub

    ''' <summary>
    ''' The header rows are shown only for the length of PrintGrid and hidden again, so the printout
    ''' carries the campus number and title.
    ''' </summary>
    Public Sub PrintAll(ByVal value As Int16)
        Dim i As Int16
        For i = 1 To 2
            gridPage6_2.Row = i : gridPage6_2.RowHidden = False
        Next

        PrintGrid(gridPage6_2)

        i = 0
        For i = 1 To 2
            gridPage6_2.Row = i : gridPage6_2.RowHidden = True
        Next
    End Sub

    Private Sub frmPage6_1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' This exits the whole application only when the form is closed other than through the
        ' navigation buttons, which clear the flag first.
        If closingFlag = True Then Application.Exit()
    End Sub
End Class
