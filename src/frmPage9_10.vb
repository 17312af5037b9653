''' <summary>
''' Edits student enrolment counts by programme NCV code and age in a spread grid, for the current
''' college, campus and survey year. Load fills the grid from tbl_StudentAgeLevel2 through GetNCV.
''' Save uses SaveNCV inside a transaction to delete that year's rows and insert one row per nonzero
''' cell. Both directions share one mapping: the grid column minus one is the code, and the grid row
''' plus ten is the age. The navigation buttons clear closingFlag so that FormClosing does not exit
''' the application.
''' </summary>
Public Class frmPage9_10

    Dim rs As ADODB.Recordset

    Public Sub frmPage9_10_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetYearNumbering(gridPage9_1, 5, 31, 1)
            Me.Text = Formcaption("STUDENT ENROLMENT")

            gridPage9_1.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS)
            gridPage9_1.SetText(1, 2, "Student Information")

            ' Rows 1 and 2 hold the campus EMIS and heading text. They stay hidden on screen and
            ' are shown only while PrintAll prints.
            Dim i As Short
            For i = 1 To 2
                gridPage9_1.Row = i
                gridPage9_1.RowHidden = True
            Next
            gridPage9_1.Height = 582


            OpenCon()
            GetNCV()


        Catch ex As Exception
            ErrorMessage("frmPage9_10", Err.Description, "GetPage Routine", Err.Number)
        End Try
    End Sub

    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        ' Clearing closingFlag stops Application.Exit in FormClosing while this form closes to
        ' move on. The flag is set back afterwards whether or not the move happened.
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            Me.Close()
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then

            frmPage9_10_1.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmPage12_2.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Try

            PrintAll(1)

        Catch ex As Exception
            ErrorMessage("frmPage9_10", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The delete and the inserts are kept or undone together.
        cn.BeginTrans()
        Try
            SaveNCV()
            cn.CommitTrans()
            cmdSave.BackColor = SystemColors.Control
        Catch ex As Exception
            cn.RollbackTrans()
            ErrorMessage("frmPage9_10", Err.Description, "SavePage Routine", Err.Number)
        End Try
    End Sub

    Private Sub SaveNCV()

        ' Every row for this college, campus and year is removed first, so any cell cleared in the
        ' grid also disappears from the table.
        cn.Execute("Delete * from tbl_StudentAgeLevel2 where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear)

        Dim i As Short
        Dim j As Short
        Dim quant As Object
        Dim ncv As Short

        For i = 2 To 20
            For j = 5 To 31

                ' Columns 2 to 20 give codes 1 to 19, and rows 5 to 31 give ages 15 to 41. For
                ' example, 12 in column 4, row 8 is stored as code 3, age 18, quantity 12.
                ncv = i - 1

                Dim age As Short = (j) + 10
                quant = Nothing

                gridPage9_1.GetText(i, j, quant)
                If quant IsNot Nothing Then
                    ' Blank, non-numeric and zero cells insert nothing, so a zero comes back as an
                    ' empty cell on reload.
                    If Val(quant) <> 0 Then
                        cn.Execute("Insert into tbl_StudentAgeLevel2(CollegeEmisNumber,CampusEmisnumber,ProgrammeNCVCD,Age,SurveyYear,Quantity)" & "VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & ncv & "," & age & "," & gYear & "," & Val(quant) & ")")
                    End If
                End If


            Next
        Next

    End Sub

    Private Sub GetNCV()
        rs = New ADODB.Recordset
        Dim i As Short
        Dim j As Short
        rs.Open("Select * from tbl_StudentAgeLevel2 where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear, cn)
        Do While Not rs.EOF = True
            ' This is the inverse of the SaveNCV mapping: a record with code 3 and age 18 lands in
            ' column 4, row 8.
            i = rs.Fields("programmeNCVCD").Value + 1
            j = rs.Fields("age").Value - 10
            gridPage9_1.SetText(i, j, rs.Fields("quantity").Value)
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    Private Sub gridPage9_1_EditChange(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_EditChangeEvent) Handles gridPage9_1.EditChange
        Dim j As Short
        Dim i As Short
        ' Every data cell is reset to white, then only the row being edited is highlighted yellow.
        For j = 5 To 31
            For i = 2 To 20
                gridPage9_1.Col = i
                gridPage9_1.Row = j
                gridPage9_1.BackColor = Color.White
            Next i
        Next j

        For i = 2 To 20
            gridPage9_1.Col = i
            gridPage9_1.Row = e.row
            gridPage9_1.BackColor = Color.Yellow
        Next i
    End Sub

    Private Sub gridPage9_1_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridPage9_1.KeyDownEvent
        ' A yellow Save button marks unsaved changes, and a successful save restores the default
        ' colour.
        cmdSave.BackColor = Color.Yellow
    End Sub

    Sub PrintAll(ByVal value As Short)
        Dim i As Short

        ' The header rows are shown only for the printout, then hidden again to match the state
        ' set by Load.
        For i = 1 To 2
            gridPage9_1.Row = i
            gridPage9_1.RowHidden = False
        Next
        PrintGrid(gridPage9_1)
        i = 0
        For i = 1 To 2
            gridPage9_1.Row = i
            gridPage9_1.RowHidden = True
        Next
    End Sub

    Private Sub frmPage9_10_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' closingFlag is True except while a navigation button switches forms, so any other close
        ' ends the application.
        If closingFlag = True Then
            Application.Exit()
        End If

    End Sub
End Class
