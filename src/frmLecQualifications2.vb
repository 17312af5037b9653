' Shows and edits the second page of a lecturer's qualifications in a spreadsheet grid, for
' qualification type codes 31 to 50 in the current survey year. On load, each stored code is
' mapped to a grid row and ticked, with trade description and workplace experience in rows 28 and
' 29. Saving checks those two rows when row 14 is ticked, then replaces the stored codes above 30
' inside one transaction. The navigation buttons pass the educator id on and close this form,
' clearing the shared closingFlag first so that FormClosing exits the application only when the
' flag is still set.
Imports ADODB
Imports SolveVia.modGeneral

Public Class frmLecQualifications2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reused by the load routine for each read of stored qualification codes.
    ''' </summary>
    Dim rs As ADODB.Recordset
    ''' <summary>
    ''' Kept only to pass back to frmLecQualifications1; this form does not read it otherwise.
    ''' </summary>
    Dim m_EMISNumber As Double
    Dim vedid As String

    ''' <summary>
    ''' EducatorId must be set before the form is shown, because the title, the header cell and the
    ''' query all read vedid here.
    ''' </summary>
    Public Sub frmLecQualifications2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts the cursor on the tick column of the first qualification row.
        gridQual.SetActiveCell(3, 5)

        Me.Text = "Lecturer Qualifications  ID Number:  " + vedid

        gridQual.SetText(1, 1, "EMIS NUMBER: " & gCampusEMIS)
        gridQual.SetText(1, 2, "Staff Details:  " & vedid)

        ' Rows 1 and 2 hold the EMIS and staff headers; they stay hidden on screen and are shown
        ' only while PrintAll prints.
        For x As Short = 1 To 2
            gridQual.Row = x
            gridQual.RowHidden = True
        Next x

        'open recordset
        OpenCon()
        'loads qualifications of selected lecturer
        GetLecturerQualifications()
        gridQual.Height = 477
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
    Private Sub cmdEducatorList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEducatorList.Click
        ' closingFlag is cleared so that Me.Close below does not reach Application.Exit in
        ' FormClosing, then restored so later closes do exit. If CheckSaveButton returns False,
        ' the form stays open.
        closingFlag = False
        'If sender is clicked before saving current information then check if user wants to save data
        If CheckSaveButton(Me.cmdSave, Me) Then
            'hide form and show data entry form
            frmSelectEducator.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        'hide form and show previous data entry form
        closingFlag = False
        If CheckSaveButton(Me.cmdSave, Me) Then
            ' The id and EMIS number are set before Show so that the first page can load the same
            ' lecturer.
            With frmLecQualifications1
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
            ' An argument below 2 prints through the dialog branch of PrintAll.
            PrintAll(1)
        Catch ex As Exception
            ErrorMessage("frmLecQualifications2", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        closingFlag = False
        If CheckSaveButton(Me.cmdSave, Me) Then

            'Show teachers teaching page
            frmEducatorTeaching1.EducatorId = vedid
            frmEducatorTeaching1.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub GetLecturerQualifications()
        Try
            rs = New ADODB.Recordset
            ' The id goes in as a string parameter, with "" when no id was set, and gYear is
            ' appended to the SQL text.
            rs.Open(CreateCommand("select * from tbl_staffqualificationtype where IDnumber = ? and surveyyear = " & gYear, If(vedid, "")))
            Dim gridRow As Short
            While Not rs.EOF
                'Lecturer Qualifications
                Select Case rs.Fields("qualificationtypeCD").Value
                    ' Maps codes to rows, for example code 31 to row 5, 35 to row 9, 36 to row 11
                    ' and 50 to row 25, so row 10 never receives a code.
                    Case 31 To 35
                        gridRow = rs.Fields("qualificationtypeCD").Value - 26
                    Case 36 To 50
                        gridRow = rs.Fields("qualificationtypeCD").Value - 25
                    Case Else
                        ' The first qualification page's codes (below 31) fill nothing here.
                        rs.MoveNext()
                        Continue While
                End Select

                ' Column 3 is the tick column that the save routine reads back as "1".
                gridQual.SetText(3, gridRow, 1)
                gridQual.Col = 2
                gridQual.Row = gridRow
                gridQual.BackColor = Color.Yellow
                Dim y As Object = rs.Fields("TradeDescription").Value
                ' Row 28 is written only when this condition holds, so an empty description does
                ' not clear text already placed there.
                If y Is Nothing OrElse String.IsNullOrEmpty(y.ToString()) = False Then
                    ' Every record of this page writes rows 28 and 29, so the last one read decides
                    ' what is shown.
                    gridQual.SetText(2, 28, rs.Fields("TradeDescription").Value)
                End If
                gridQual.SetText(3, 29, rs.Fields("WorkplaceExperience").Value)

                rs.MoveNext()
            End While
            rs.Close()
        Catch ex As Exception
            MsgBox(Err.Description)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only after a commit. Both early exits and the error path return the default
    ''' False, which leaves the save button yellow.
    ''' </summary>
    Private Function SaveLecturerQualifications() As Boolean
        Try
            Dim x As Short
            Dim y As Object
            Dim vTradeDescription, vWorkplaceExperience As Object
            Dim vQualificationcode As Short
            Dim vTradeGroup As Short

            Dim vTrade, vOther As String
            vTrade = "" : vOther = ""

            'check if user noted teaching qualification but didn't add qualification description (vTradeDescription). If
            'this is the case then warn user to supply this information.
            y = Nothing
            ' Row 14 is where code 39 lands (39 - 25), so these checks apply only when code 39 is
            ' ticked.
            gridQual.GetText(3, 14, y)
            vTradeDescription = Nothing
            gridQual.GetText(2, 28, vTradeDescription)
            If y = "1" Then
                If Not vTradeDescription Is Nothing AndAlso String.IsNullOrEmpty(vTradeDescription) Then
                    UserMessage("You need to provide values for 4.26 and 4.27 if you have marked number 39")
                    cmdSave.BackColor = Color.Yellow
                    Exit Function
                End If
            End If

            'check if user noted workplace experience but didn't add workplace experience category code (vWorkplaceExperience).
            'If this is the case then warn user to supply this information.
            y = Nothing : vWorkplaceExperience = Nothing
            gridQual.GetText(3, 14, y)
            gridQual.GetText(3, 29, vWorkplaceExperience)
            If y = "1" Then
                ' Val turns a blank or non-numeric cell into 0, so both cases stop the save.
                If Val(vWorkplaceExperience) = 0 Then
                    UserMessage("You need to enter a value for 4.27")
                    cmdSave.BackColor = Color.Yellow
                    Exit Function
                End If
            End If

            'delete the lecturer's existing qualifications, once the checks above have passed; the
            'delete and the inserts are kept or undone together
            cn.BeginTrans()
            ' Only codes above 30 are removed, which leaves the first page's rows for this
            ' lecturer and year in place.
            CreateCommand("Delete from  tbl_StaffQualificationType where IDnumber = ?" _
                       & " and qualificationtypeCD > 30 and surveyyear = " & gYear, If(vedid, "")).Execute()

            'lecturer Qualifications
            For x = 5 To 25
                y = Nothing
                gridQual.GetText(3, x, y)
                If y = "1" Then

                    gridQual.Col = 2
                    gridQual.Row = x
                    gridQual.BackColor = Color.Yellow

                    'get code
                    y = Nothing
                    gridQual.GetText(1, x, y)
                    ' Column 1 of each row holds the qualification code that is stored.
                    vQualificationcode = CShort(y)

                    'insert into table
                    'note: vOther and vTrade are initially defined as "" for 4.21 and above. 
                    CreateCommand("insert into tbl_StaffQualificationType(CollegeEMISNumber,CampusEmisNumber,surveyyear,IDNumber,qualificationTypeCD,tradedescription,qualificationother,workplaceexperience)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & gYear & ",?," & vQualificationcode & ",'" & vTrade & "','" & vOther & "'," & vTradeGroup & ")", If(vedid, "")).Execute()

                    'update staffQulifications table information
                    CreateCommand("Update tbl_StaffQualificationType set TradeDescription = ? where CollegeEMISNumber = " & gCollegeEMIS & " and " _
                                & " CampusEmisNumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and IDNumber = ? and qualificationTypeCD = 39 ", _
                                If(CStr(vTradeDescription), ""), If(vedid, "")).Execute()
                    CreateCommand("Update tbl_StaffQualificationType set WorkplaceExperience = ? where CollegeEMISNumber = " & gCollegeEMIS & " and " _
                            & " CampusEmisNumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and IDNumber = ? and qualificationTypeCD >= 38 and qualificationTypeCD <= 40  ", _
                            CDbl(vWorkplaceExperience), If(vedid, "")).Execute()
                End If
            Next x
            cn.CommitTrans()
            SaveLecturerQualifications = True
        Catch ex As Exception
            ' Undoes the delete and any inserts made before the failure.
            cn.RollbackTrans()
            MsgBox(Err.Description)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' The values are bound in order to the ? placeholders. Strings become wide varchar parameters
    ''' with a size of at least 1, so an empty string still gets a valid length. Every other value
    ''' is sent as a double.
    ''' </summary>
    Private Function CreateCommand(ByVal sql As String, ByVal ParamArray values() As Object) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandText = sql
        cmd.CommandType = CommandTypeEnum.adCmdText
        For Each value As Object In values
            If TypeOf value Is String Then
                Dim text As String = CStr(value)
                cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(text.Length, 1), text))
            Else
                cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, value))
            End If
        Next
        Return cmd
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            'Save qualifications
            If SaveLecturerQualifications() Then cmdSave.BackColor = System.Drawing.SystemColors.Control
        Catch ex As Exception
            MsgBox(Err.Description)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Values below 2 call PrintSheet with True; the header rows are hidden again after either
    ''' branch.
    ''' </summary>
    Public Sub PrintAll(ByVal value As Short)
        'This routine print all active grid rows
        Dim x As Short
        For x = 1 To 2
            gridQual.Row = x
            gridQual.RowHidden = False
        Next x
        If value < 2 Then
            gridQual.PrintSheet(True)
        Else
            'print without dialog
            gridQual.PrintSheet(False)
        End If
        'hide the selected rows again
        x = 0
        For x = 1 To 2
            gridQual.Row = x
            gridQual.RowHidden = True
        Next x
    End Sub

    Private Sub gridQual_ClickEvent(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_ClickEvent) Handles gridQual.ClickEvent
        'qualificationtype 
        Dim m_ActiveRow, m_ActiveCol As Integer
        m_ActiveRow = gridQual.ActiveRow
        m_ActiveCol = gridQual.ActiveCol
        Dim x As Integer
        ' The assignment after each If runs on every pass, so any click in the grid marks the page
        ' as changed, whatever cell was clicked.
        For x = 5 To 9
            If m_ActiveRow = x AndAlso m_ActiveCol = 3 Then
                cmdSave.BackColor = Color.Yellow
            End If
            cmdSave.BackColor = Color.Yellow
        Next x
        'teaching qualificationtype 
        For x = 11 To 25
            If m_ActiveRow = x AndAlso m_ActiveCol = 3 Then
                cmdSave.BackColor = Color.Yellow
            End If
            cmdSave.BackColor = Color.Yellow
        Next x
    End Sub

    Private Sub frmLecQualifications2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The flag is True unless a navigation button is closing the form, so closing the window
        ' directly ends the application.
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub

End Class
