''' <summary>
''' A data-entry page that loads, totals, saves and prints student counts for programme registration
''' type 9, broken down by programme, population group and gender, in the spreadsheet grid gridNCV.
''' On load, GetNCV reads the saved records for the current college, campus and year into the grid.
''' Checktotals then colours the grand-total cell against the expected total in txtL2. Save replaces
''' every stored record with the grid's non-zero cells. The navigation buttons use the shared
''' closingFlag so that closing this form to open another does not end the application.
''' </summary>
Public Class frmPage8

    Private rs As ADODB.Recordset

    Sub frmPage8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = Formcaption("STUDENT ENROLMENT")

            ' Rows 1 and 2 hold caption text that is only wanted on paper, so they are hidden here
            ' and shown again just while PrintAll prints.
            gridNCV.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS)
            gridNCV.SetText(1, 2, "Student Information")

            Dim k As Short
            For k = 1 To 2
                gridNCV.Row = k
                gridNCV.RowHidden = True
            Next k

            gridNCV.Height = 24 * 16
            ' The connection is opened before GetNCV, whose query runs on cn.
            OpenCon()
            ' txtL2 holds the expected total for registration type 9, which Checktotals compares
            ' with the grid's own total cell.
            txtL2.Text = GetcontrolTotal(9)
            GetNCV(9)

            Checktotals()

        Catch ex As Exception
            ErrorMessage("frmPage8", Err.Description, "GetPage Routine", Err.Number)
        End Try
    End Sub

    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        ' closingFlag is cleared so that FormClosing does not exit the application when Me.Close
        ' runs. It is set back afterwards, so a later close of this form does exit. If
        ' CheckSaveButton returns False, the form stays open.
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
            ' The total check runs before saving, so the grand-total cell's colour reflects the
            ' grid as saved.
            Checktotals()
            SaveNCV(9)
            ' Restoring the default colour undoes the yellow set by gridNCV_KeyDownEvent.
            cmdSave.BackColor = System.Drawing.SystemColors.Control
        Catch ex As Exception
            ErrorMessage("frmPage5", Err.Description, "SavePage Routine", Err.Number)
        End Try
    End Sub
    ''' <summary>
    ''' Saving is a full replace: every row for this college, campus, year and registration type n
    ''' is deleted first. Only cells with a non-zero numeric value are inserted again, so empty or
    ''' zero cells leave no record.
    ''' </summary>
    Private Sub SaveNCV(ByRef n As Short)
        'delete all the records for the colleg,campus,programme registration type
        cn.Execute("Delete * from tbl_StudentPopulationGroupNCV where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and programmeregistrationtypeCd = " & n)

        Dim col As Short
        Dim popGroup As Short

        ' Columns come in pairs per population group: offset 0 and 1 are group 1, up to 8 and 9
        ' for group 5. Even offsets are gender 1, odd ones gender 2. For example, column 8 is offset
        ' 5, which gives group 3, gender 2. Row 6 is programme 1 and row 24 is programme 19.
        For col = 3 To 12 ' The columns in the spread
            For row As Short = 6 To 24
                Dim gender As Short
                Dim programme As Short = row - 5
                ' Tracing column 11, row 6: the offset is 8, which gives gender 1 and population
                ' group 5, and the programme is 1.
                Select Case col - 3
                    Case 0, 2, 4, 6, 8
                        gender = 1
                    Case 1, 3, 5, 7, 9
                        gender = 2
                End Select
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

                Dim quantity As Object = Nothing
                gridNCV.GetText(col, row, quantity)
                If quantity IsNot Nothing Then
                    If Val(quantity) <> 0 Then
                        cn.Execute("Insert into tbl_StudentPopulationGroupNCV(CollegeEmisNumber,CampusEmisnumber,ProgrammeRegistrationTypeCD,programmeNCVCD,PopulationGroupCD,GenderCD,SurveyYear,Quantity)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & n & "," & programme & "," & popGroup & "," & gender & "," & gYear & "," & Val(quantity) & ")")
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Loads grid cells as the inverse of SaveNCV's mapping. Row is the programme code plus 5, and
    ''' column is 3 plus 2 × (group − 1) plus (gender − 1). For example, group 4 and gender 2 go to
    ''' column 10.
    ''' </summary>
    Private Sub GetNCV(ByRef n As Short)
        rs = New ADODB.Recordset
        rs.Open("Select * from tbl_StudentPopulationGroupNCV where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and programmeregistrationtypeCD = " & n, cn)
        While rs.EOF = False

            Dim row As Short = rs.Fields("programmeNCVCD").Value + 5
            Dim col As Short

            Select Case rs.Fields("populationgroupcd").Value
                Case 1 'african
                    If rs.Fields("gendercd").Value = 1 Then col = 3
                    If rs.Fields("gendercd").Value = 2 Then col = 4
                Case 2 'colored
                    If rs.Fields("gendercd").Value = 1 Then col = 5
                    If rs.Fields("gendercd").Value = 2 Then col = 6
                Case 3 'indian
                    If rs.Fields("gendercd").Value = 1 Then col = 7
                    If rs.Fields("gendercd").Value = 2 Then col = 8
                Case 4 'white
                    If rs.Fields("gendercd").Value = 1 Then col = 9
                    If rs.Fields("gendercd").Value = 2 Then col = 10
                Case 5
                    If rs.Fields("gendercd").Value = 1 Then col = 11
                    If rs.Fields("gendercd").Value = 2 Then col = 12

            End Select
            gridNCV.SetText(col, row, rs.Fields("quantity").Value)

            rs.MoveNext()
        End While
        rs.Close()
    End Sub

    ''' <summary>
    ''' Cell (13, 25) is compared with txtL2 by numeric value. It turns red when they differ and
    ''' lime when they match.
    ''' </summary>
    Private Sub Checktotals()
        Dim v As Object = Nothing
        gridNCV.GetText(13, 25, v)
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


    ''' <summary>
    ''' Any key press in the grid turns the save button yellow to mark the page as changed.
    ''' </summary>
    Private Sub gridNCV_KeyDownEvent(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridNCV.KeyDownEvent
        cmdSave.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' The caption rows are unhidden only for the print, then hidden again so the on-screen grid
    ''' stays as Load left it.
    ''' </summary>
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

    ''' <summary>
    ''' The application ends when the form is closed with closingFlag left True. This happens with
    ''' the window's close box, or when a navigation button's CheckSaveButton call returns False and
    ''' the form later closes.
    ''' </summary>
    Private Sub frmPage8_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub
End Class
