' Loads, edits and saves one campus's student headcounts for the survey year in a spreadsheet grid
' backed by two tables, tbl_StudentFTE and tbl_StudentPopulationGroup191. On load the connection
' is opened, GetFTE and Get191 fill the grid, and cell (14, 34) is coloured by DoTotalsMatch.
' Saving deletes the stored rows for this campus and year and re-inserts every non-zero cell, so
' the grid positions used by each Save routine must stay the exact reverse of its Get routine.
' Keystrokes mark the save button yellow. The navigation buttons clear closingFlag around Me.Close
' so that FormClosing does not end the application.
Imports ADODB

Public Class frmPage5

    ''' <summary>
    ''' Shared by GetFTE and Get191. Each assigns a new Recordset and closes it before returning, so
    ''' the two loaders must run one after the other.
    ''' </summary>
    Dim rs As Recordset

    Public Sub frmPage5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Rows 1 and 2 carry the campus number and title for the printout only. They stay
            ' hidden on screen, and PrintAll shows them just while printing.
            Text = Formcaption("Headcount Report")
            gridFTE.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS)
            gridFTE.SetText(1, 2, "Student Information")

            With gridFTE
                For i As Int16 = 1 To 2
                    .Row = i
                    .RowHidden = True
                Next i

                gridFTE.Height = 564
            End With

            ' The connection has to be open before the loaders run, because both read through cn.
            OpenCon()
            GetFTE()
            Get191()

            ' This check runs after both loaders, so the colour reflects the values just loaded
            ' from the database.
            Dim valid As Boolean = DoTotalsMatch("3.4", Nothing, gridFTE)

            If Not valid Then
                SetCellBackground(gridFTE, 14, 34, Color.Red)
            Else
                SetCellBackground(gridFTE, 14, 34, Color.Lime)
            End If

        Catch ex As Exception
            ErrorMessage("frmPage3", Err.Description, "GetPage Routine", Err.Number)
        End Try

    End Sub

    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click

        ' Me.Close below raises FormClosing. With the flag false, that handler does not call
        ' Application.Exit while the next form is being shown.
        closingFlag = False

        ' If CheckSaveButton returns False, the form stays open and the flag is simply restored to
        ' True.
        If CheckSaveButton(cmdSave, Me) = True Then
            With frmMainMenu
                .EditMode = "Edit"
                .Show()
                Me.Close()
            End With
        End If

        ' Restoring True means that closing the window any other way, such as the title-bar close
        ' box, still exits the application.
        closingFlag = True

    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

        closingFlag = False

        ' Moving forward needs matching totals, and asks first when there are unsaved edits.
        Dim valid As Boolean = DoTotalsMatch("3.4", Nothing, gridFTE)

        If Not valid Then

            MessageBox.Show("THE TOTALS NEED TO MATCH BEFORE YOU CAN PROCEED TO THE NEXT FORM.", "WARNING", MessageBoxButtons.OK, MessageBoxIcon.Error)

        ElseIf CheckSaveButton(cmdSave, Me) = True Then
            ' This is reached only when the totals match and CheckSaveButton allows leaving, so
            ' unsaved edits are never carried silently onto the next page.
            frmPage6_1.Show()
            Me.Close()
        End If

        closingFlag = True

    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click

        closingFlag = False

        ' Unlike cmdNext, going back does not require matching totals.
        If CheckSaveButton(cmdSave, Me) = True Then
            frmPage3.Show()
            Me.Close()
        End If

        closingFlag = True

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim valid As Boolean = DoTotalsMatch("3.4", Nothing, gridFTE)

        ' On a mismatch, nothing is written and the button keeps its yellow unsaved marker.
        If Not valid Then
            SetCellBackground(gridFTE, 14, 34, Color.Red)
        Else
            SetCellBackground(gridFTE, 14, 34, Color.Lime)

            Try
                ' SaveFTE runs first. If it throws, Save191 is skipped, the error is reported, and
                ' the button stays yellow.
                SaveFTE()
                Save191()
                ' The yellow marker from gridFTE_KeyDownEvent is cleared once the save has run.
                cmdSave.BackColor = SystemColors.Control

            Catch ex As Exception
                ErrorMessage("frmPage5", Err.Description, "SavePage Routine", Err.Number)
            End Try

        End If

    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click


        Try
            ' PrintAll unhides the header rows for the printed copy and hides them again
            ' afterwards.
            PrintAll(1)

        Catch ex As Exception
            ErrorMessage("frmPage5", Err.Description, "Print Routine", Err.Number)
        End Try

    End Sub

    Private Sub gridFTE_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridFTE.KeyDownEvent

        ' Any key pressed in the grid counts as an edit and marks the page as unsaved.
        cmdSave.BackColor = Color.Yellow

    End Sub

    ''' <summary>
    ''' Writes three blocks of grid columns 3, 6 and 9. College rows 15 to 21 use codes 4 to 6, the
    ''' university row 12 uses codes 1 to 3, and circuit rows 5 to 7 use codes 9 to 11. GetFTE
    ''' reverses this mapping.
    ''' </summary>
    Private Sub SaveFTE()

        Dim sql As String
        Dim datavalue
        Dim row, col, fieldcode As Int16
        Dim group As Int16

        ' Every FTE row for this campus and year is removed, whether college, university or
        ' circuit. A cell left empty or zero after a save therefore has no stored row at all.
        cn.Execute("Delete * from tbl_StudentFTE where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear)

        'get the data
        For col = 3 To 11
            ' College rows: row 15 to row 21 map to VocationalFieldFTECD 0 to 6.
            For row = 15 To 21
                ' Only columns 3, 6 and 9 hold data; the columns between them are skipped.
                If col <> 4 And col <> 5 And col <> 7 And col <> 8 And col <> 10 And col <> 11 Then

                    'get the Rows and Columns

                    If col = 3 Then fieldcode = col + 1
                    ' Worked mapping: column 3 gives code 4, column 6 gives code 5, and column 9
                    ' gives code 6.
                    If col = 6 Then fieldcode = col - 1
                    If col = 9 Then fieldcode = col - 3

                    ' Example: row 15 is group 0 and row 21 is group 6.
                    group = row - 15

                    ' The value is reset for each cell, so an empty cell is seen as Nothing rather
                    ' than keeping the text of the previous cell.
                    datavalue = Nothing

                    gridFTE.GetText(col, row, datavalue)

                    If Not datavalue Is Nothing Then
                        ' Val reads only the leading numeric part of the text. Text that is not a
                        ' number gives 0 and is not stored.
                        If Val(datavalue) <> 0 Then
                            sql = "Insert into tbl_StudentFTE(CollegeEmisNumber,CampusEmisnumber,ProgrammeRegistrationTypeCD,VocationalFieldFTECD,SurveyYear,Quantity)VALUES(" & gCollegeEMIS & _
                                    "," & gCampusEMIS & "," & fieldcode & "," & group & "," & gYear & "," & Val(datavalue) & ")"

                            cn.Execute(sql)

                        End If
                    End If
                End If

            Next row
        Next col

        'now save university data
        For col = 3 To 11
            If col <> 4 And col <> 5 And col <> 7 And col <> 8 And col <> 10 And col <> 11 Then

                'get the Rows and Columns

                If col = 3 Then fieldcode = col - 2
                ' Column 3 gives code 1, column 6 gives code 2, and column 9 gives code 3.
                ' GetFTE's cases 1 to 3 place these back in columns 3, 6 and 9 of row 12.
                If col = 6 Then fieldcode = col - 4
                If col = 9 Then fieldcode = col - 6

                ' GetFTE puts codes 1 to 3 in row 12 whatever the group, so this 5 is never read
                ' back.
                group = 5

                datavalue = Nothing

                ' The university block is a single row, so only row 12 is read.
                gridFTE.GetText(col, 12, datavalue)

                If Not datavalue Is Nothing Then
                    If Val(datavalue) <> 0 Then
                        sql = "Insert into tbl_StudentFTE(CollegeEmisNumber,CampusEmisnumber,ProgrammeRegistrationTypeCD,VocationalFieldFTECD,SurveyYear,Quantity)VALUES(" & gCollegeEMIS & _
                                "," & gCampusEMIS & "," & fieldcode & "," & group & "," & gYear & "," & Val(datavalue) & ")"

                        cn.Execute(sql)
                    End If
                End If
            End If

        Next col

        'now save circuit data
        For col = 3 To 11
            For row = 5 To 7
                If col <> 4 And col <> 5 And col <> 7 And col <> 8 And col <> 10 And col <> 11 Then

                    'get the Rows and Columns

                    If col = 3 Then fieldcode = col + 6
                    ' Circuit columns map 3 to 9, 6 to 10 and 9 to 11, matching GetFTE's cases 9
                    ' to 11.
                    If col = 6 Then fieldcode = col + 4
                    If col = 9 Then fieldcode = col + 2

                    ' Example: row 5 is stored as group 7, and GetFTE maps 7 - 2 back to row 5.
                    group = row + 2

                    datavalue = Nothing

                    gridFTE.GetText(col, row, datavalue)

                    If Not datavalue Is Nothing Then
                        If Val(datavalue) <> 0 Then
                            sql = "Insert into tbl_StudentFTE(CollegeEmisNumber,CampusEmisnumber,ProgrammeRegistrationTypeCD,VocationalFieldFTECD,SurveyYear,Quantity)VALUES(" & gCollegeEMIS & _
                                    "," & gCampusEMIS & "," & fieldcode & "," & group & "," & gYear & "," & Val(datavalue) & ")"

                            cn.Execute(sql)
                        End If
                    End If
                End If

            Next row
        Next col
    End Sub

    ''' <summary>
    ''' Example: code 5 with VocationalFieldFTECD 3 goes to column 6, row 18.
    ''' </summary>
    Private Sub GetFTE()

        Dim row, col As Int16

        rs = New Recordset

        ' Every FTE code for the campus and year is read. A code that no Case below handles is
        ' passed over without touching the grid.
        rs.Open("Select * from tbl_studentFTE where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear, cn)

        While Not rs.EOF
            Select Case rs.Fields("programmeregistrationtypeCD").Value
                ' Codes 1, 2 and 3 land in columns 1+2=3, 2+4=6 and 3+6=9. Each code has its own
                ' offset so that all three reach the data columns.
                Case 1
                    row = 12
                    col = rs.Fields("programmeregistrationtypeCD").Value + 2
                    ' Grid cells with no matching record keep whatever text they already held.
                    gridFTE.SetText(col, row, rs.Fields("quantity").Value)
                Case 2
                    row = 12
                    col = rs.Fields("programmeregistrationtypeCD").Value + 4
                    gridFTE.SetText(col, row, rs.Fields("quantity").Value)
                Case 3
                    row = 12
                    col = rs.Fields("programmeregistrationtypeCD").Value + 6
                    gridFTE.SetText(col, row, rs.Fields("quantity").Value)
                Case 4
                    ' Group 0 to 6 becomes row 15 to 21. The columns work out as 4-1=3, 5+1=6 and
                    ' 6+3=9.
                    row = rs.Fields("VocationalFieldFTECD").Value + 15
                    col = rs.Fields("programmeregistrationtypeCD").Value - 1
                    gridFTE.SetText(col, row, rs.Fields("quantity").Value)
                Case 5
                    row = rs.Fields("VocationalFieldFTECD").Value + 15
                    col = rs.Fields("programmeregistrationtypeCD").Value + 1
                    gridFTE.SetText(col, row, rs.Fields("quantity").Value)
                Case 6
                    row = rs.Fields("VocationalFieldFTECD").Value + 15
                    col = rs.Fields("programmeregistrationtypeCD").Value + 3
                    gridFTE.SetText(col, row, rs.Fields("quantity").Value)
                Case 9
                    ' Group 7 to 9 becomes row 5 to 7. The columns work out as 9-6=3, 10-4=6 and
                    ' 11-2=9.
                    row = rs.Fields("VocationalFieldFTECD").Value - 2
                    col = rs.Fields("programmeregistrationtypeCD").Value - 6
                    gridFTE.SetText(col, row, rs.Fields("quantity").Value)
                Case 10
                    row = rs.Fields("VocationalFieldFTECD").Value - 2
                    col = rs.Fields("programmeregistrationtypeCD").Value - 4
                    gridFTE.SetText(col, row, rs.Fields("quantity").Value)
                Case 11
                    row = rs.Fields("VocationalFieldFTECD").Value - 2
                    col = rs.Fields("programmeregistrationtypeCD").Value - 2
                    gridFTE.SetText(col, row, rs.Fields("quantity").Value)
            End Select

            rs.MoveNext()

        End While

        rs.Close()

    End Sub
    ''' <summary>
    ''' Columns 3 to 13 alternate by gender within population groups 1 to 5. Rows 31 to 33 become
    ''' codes 1 to 3, and the same number is used for both the programme type and the vocational
    ''' field.
    ''' </summary>
    Private Sub Save191()

        Dim sql As String
        Dim datavalue
        Dim row, col, vocational, fieldcode, gender As Int16
        Dim group As Int16

        ' Only codes below 4 are deleted, so rows with other programme codes in this table survive
        ' the save. Get191 reads with the same filter.
        cn.Execute("Delete * from tbl_StudentPopulationGroup191 where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and programmeregistrationtypeCD < 4")

        'get the data
        For col = 3 To 13
            For row = 31 To 33
                ' Row 31 gives 1, row 32 gives 2, and row 33 gives 3.
                vocational = row - 30
                fieldcode = row - 30

                ' Example: column 5 is offset 2, which gives gender 2 and group 1. Offset 1 (column
                ' 4) sets neither and is skipped below.
                Select Case col - 3
                    ' Gender 1 is the first column of each group's pair: columns 3, 6, 8, 10 and
                    ' 12.
                    Case 0, 3, 5, 7, 9
                        gender = 1
                    Case 2, 4, 6, 8, 10
                        gender = 2
                End Select

                Select Case col - 3
                    Case 0, 2
                        group = 1
                    Case 3, 4
                        group = 2
                    Case 5, 6
                        group = 3
                    Case 7, 8
                        group = 4
                    Case 9, 10
                        group = 5
                End Select

                ' Column 4 matches no Case above, so gender and group still hold the values from
                ' column 3. Skipping it avoids storing a row under those leftover codes.
                If col <> 4 Then

                    datavalue = Nothing

                    gridFTE.GetText(col, row, datavalue)

                    If Not datavalue Is Nothing Then
                        If Val(datavalue) <> 0 Then

                            ' fieldcode and vocational hold the same number, which Get191 relies
                            ' on only through programmeregistrationtypeCD.
                            sql = "Insert into tbl_StudentPopulationGroup191(CollegeEmisNumber,CampusEmisnumber,programmeregistrationtypeCD,VocationalField191CD,PopulationGroupCD,GenderCD,SurveyYear,Quantity)VALUES(" & gCollegeEMIS & _
                                    "," & gCampusEMIS & "," & fieldcode & "," & vocational & "," & group & "," & gender & "," & gYear & "," & Val(datavalue) & ")"

                            cn.Execute(sql)

                        End If
                    End If
                End If

            Next row
        Next col

    End Sub

    Private Sub Get191()

        Dim col As Int16

        rs = New Recordset

        ' The filter matches the delete in Save191, so the grid shows exactly the rows that a save
        ' replaces.
        rs.Open("Select * from tbl_StudentPopulationGroup191 where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and programmeregistrationtypeCD < 4 ", cn)

        While Not rs.EOF

            ' This is the reverse of the Save191 column layout. Group 1 uses columns 3 and 5, then
            ' each further group uses the next two columns, ending at 12 and 13.
            Select Case rs.Fields("populationgroupcd").Value

                Case 1
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            col = 3
                        Case 2
                            col = 5
                    End Select
                Case 2
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            col = 6
                        Case 2
                            col = 7
                    End Select
                Case 3
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            col = 8
                        Case 2
                            col = 9
                    End Select
                Case 4
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            col = 10
                        Case 2
                            col = 11
                    End Select
                Case 5
                    Select Case rs.Fields("gendercd").Value
                        Case 1
                            col = 12
                        Case 2
                            col = 13
                    End Select

            End Select

            ' Codes 1 to 3 return to rows 31 to 33, which is the reverse of row - 30 in Save191.
            Select Case rs.Fields("programmeregistrationtypeCD").Value
                Case 1
                    gridFTE.SetText(col, 31, rs.Fields("quantity").Value)
                Case 2
                    gridFTE.SetText(col, 32, rs.Fields("quantity").Value)
                Case 3
                    gridFTE.SetText(col, 33, rs.Fields("quantity").Value)
            End Select

            rs.MoveNext()

        End While

        rs.Close()

    End Sub

    Public Sub PrintAll(ByVal value As Integer)

        Dim i As Int16

        ' The two hidden header rows are shown so the printed grid includes the campus number and
        ' title.
        For i = 1 To 2
            gridFTE.Row = i
            gridFTE.RowHidden = False
        Next i

        PrintGrid(gridFTE)


        'reset screen
        For i = 1 To 2
            gridFTE.Row = i
            gridFTE.RowHidden = True
        Next i

    End Sub

    Private Sub frmPage5_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' closingFlag is False only while a navigation button is swapping forms. Every other close
        ' ends the whole application.
        If closingFlag Then
            Application.Exit()
        End If

    End Sub
End Class
