' Shows and edits, as ticks in a spreadsheet grid, which qualification types with codes 1 to 30 an
' educator holds for the survey year. The caller sets EducatorId and EmisNumber before Show,
' because Load uses the ID for the title and header rows and for the query that loads ticks from
' tbl_staffqualificationtype. Saving deletes and re-inserts these codes in one transaction. The
' Save button's yellow colour tracks grid clicks not yet saved, and the shared closingFlag lets
' the navigation buttons close this form without ending the application.
Option Strict Off
Option Explicit On

Public Class frmLecQualifications1
    Dim rs As ADODB.Recordset

    ''' <summary>
    ''' Only passed on to the second qualifications page in cmdNext_Click; the header shows
    ''' gCampusEMIS instead.
    ''' </summary>
    Dim m_EMISNumber As Double
    ''' <summary>
    ''' Educator ID, set through EducatorId and used with single quotes doubled in every query here.
    ''' </summary>
    Dim vedid As String

    Public Sub frmLecQualifications1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Lecturer Qualifications  ID Number:  " & vedid
        gridQual.SetText(1, 1, "EMIS NUMBER: " & gCampusEMIS)
        gridQual.SetText(1, 2, "Staff Details:  " & vedid)
        gridQual.SetActiveCell(3, 5)
        ' The connection must be open before GetLecturerQualifications queries through cn.
        OpenCon()
        Call GetLecturerQualifications()

        'hide all rows exept columns
        For lRow As Short = 1 To 2
            ' Rows 1 and 2 hold the header text set above; PrintAll shows them only while
            ' printing.
            gridQual.Row = lRow
            gridQual.RowHidden = True
        Next lRow

        gridQual.Height = 557


    End Sub
    Public WriteOnly Property EducatorId() As String
        Set(ByVal Value As String)
            vedid = Value
        End Set
    End Property
    Public WriteOnly Property EmisNumber() As Double
        Set(ByVal Value As Double)
            m_EMISNumber = Value
        End Set
    End Property

    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        ' Cleared so that FormClosing, raised by Me.Close, does not exit the application while
        ' switching forms; it is set back afterwards so a later close by the user does exit.
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmSelectEducator.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            ' The ID and EMIS number are set before Show so that the second page's Load can use
            ' them.
            With frmLecQualifications2
                .EducatorId = vedid
                .EmisNumber = m_EMISNumber
                .Show()
                Me.Close()
            End With
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            Call PrintAll(1)
        Catch ex As Exception
            ErrorMessage("frmLecQualifications1", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub
    Private Sub GetLecturerQualifications()

        Dim qualificationType As Object
        Dim iRow As Short

        Try

            rs = New ADODB.Recordset
            ' Quotes in the ID are doubled to keep the string literal intact; gYear goes in
            ' unquoted as a number.
            rs.Open("select * from tbl_staffqualificationtype where IDnumber = '" & Replace(vedid, "'", "''") & "' and surveyyear = " & gYear, cn)

            While Not rs.EOF

                qualificationType = rs.Fields("qualificationtypeCD").Value
                ' Each code range maps to a block of rows, with one empty row between blocks: 1-2
                ' go to rows 5-6, 3-16 to 8-21, 17-20 to 23-26 and 21-30 to 28-37. For example,
                ' code 18 goes to row 18+6 = 24. Rows 7, 22 and 27 are never filled.
                If qualificationType = 1 OrElse qualificationType = 2 Then
                    iRow = rs.Fields("qualificationtypeCD").Value + 4
                ElseIf qualificationType >= 3 AndAlso qualificationType <= 16 Then
                    iRow = rs.Fields("qualificationtypeCD").Value + 5
                ElseIf qualificationType >= 17 AndAlso qualificationType <= 20 Then
                    iRow = rs.Fields("qualificationtypeCD").Value + 6
                ElseIf qualificationType >= 21 AndAlso qualificationType <= 30 Then
                    iRow = rs.Fields("qualificationtypeCD").Value + 7
                Else
                    ' The second page's codes (31 and above) fill nothing here.
                    rs.MoveNext()
                    Continue While
                End If
                ' A tick is a 1 in column 3, and column 2 of the same row is highlighted.
                gridQual.SetText(3, iRow, 1)
                gridQual.Col = 2
                gridQual.Row = iRow
                gridQual.BackColor = Color.Yellow

                rs.MoveNext()

            End While
            rs.Close()

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Function SaveLecturerQualifications() As Boolean

        Dim i As Short
        Dim iFieldType As Short
        Try

            ' All codes below 31 for this educator and year are deleted and the ticked ones
            ' inserted again, so unticked types drop out. Codes of 31 and above are kept. The
            ' delete and the inserts are kept or undone together.
            cn.BeginTrans()
            cn.Execute("Delete from  tbl_staffqualificationtype where IDnumber = '" & Replace(vedid, "'", "''") & "' and qualificationtypeCD < 31 and surveyyear = " & gYear)

            Dim tradedescription As String = ""
            Dim workplaceexperience As Short = 0
            Dim qualificationother As Short = 0

            ' Rows 5 to 37 cover every row the load mapping can fill, plus the gap rows. The
            ' stored code is read from column 1 of the row, not worked back from the row number.
            For i = 5 To 37
                Dim tick As Object = Nothing
                gridQual.GetText(3, i, tick)
                If tick = "1" Then
                    gridQual.Col = 2
                    gridQual.Row = i
                    gridQual.BackColor = Color.Yellow
                    Dim code As Object = Nothing
                    gridQual.GetText(1, i, code)
                    iFieldType = code
                    cn.Execute("insert into tbl_StaffQualificationType(CollegeEMISNumber,CampusEmisNumber,surveyyear,IDNumber,qualificationTypeCD,tradedescription,qualificationother,workplaceexperience)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & gYear & ",'" & Replace(vedid, "'", "''") & "'," & iFieldType & ",'" & tradedescription & "','" & qualificationother & "'," & workplaceexperience & ")")
                End If
            Next
            cn.CommitTrans()
        Catch ex As Exception
            ' On any failure the delete is undone as well, so the stored ticks stay as they were,
            ' and returning False leaves the Save button yellow.
            cn.RollbackTrans()
            MessageBox.Show(ex.ToString)
            Return False
        End Try
        Return True
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Clearing the yellow marks the grid as saved, once the save has gone through. A
            ' mouse-down on the grid sets it yellow again.
            If SaveLecturerQualifications() Then cmdSave.BackColor = System.Drawing.SystemColors.Control
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub gridQual_MouseDownEvent(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_MouseDownEvent) Handles gridQual.MouseDownEvent
        cmdSave.BackColor = Color.Yellow
    End Sub

    Public Sub PrintAll(ByVal value As Short)
        Dim lRow As Short
        Dim lRow1 As Short
        ' The header rows become visible so they print, and they are hidden again after printing.
        For lRow = 1 To 2
            gridQual.Row = lRow
            gridQual.RowHidden = False
        Next lRow

        ' Only a value of 1 passes True to PrintSheet; the Print button always passes 1.
        If value = 1 Then
            gridQual.PrintSheet(True)
        Else
            gridQual.PrintSheet(False)
        End If

        lRow = 0
        For lRow1 = 1 To 2
            gridQual.Row = lRow1
            gridQual.RowHidden = True
        Next lRow1
    End Sub

    Private Sub frmLecQualifications1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close that was not started by the navigation buttons ends the whole application.
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub
End Class
