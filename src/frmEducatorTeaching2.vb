''' <summary>
''' Edits one staff member's teaching fields for the current survey year on a spreadsheet grid. The
''' caller sets EducatorId before the form loads, and Load then hides the heading rows and fills the
''' grid through GetTeaching from tbl_LecturerTeachingFields. Saving deletes every row for this ID
''' and year, then inserts again from the grid, so the grid holds the whole set of records. A key
''' press in the grid turns Save yellow until a save completes. Next and Previous clear closingFlag
''' around Close so that FormClosing exits the application only when the window is closed in other
''' ways.
''' </summary>
Public Class frmEducatorTeaching2
    Dim rs As ADODB.Recordset
    ''' <summary>
    ''' Staff ID used in the caption, the grid heading and every query, so EducatorId must be set
    ''' before Load runs.
    ''' </summary>
    Dim vedid As String
    Public Sub frmEducatorTeaching2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection may have been closed by the page shown before this one.
        OpenCon()
        Dim intCount As Short
        Dim x As Short
        Try
            Me.Text = Formcaption("Staff Details") & "-  ID number: " & vedid
            gridFields.SetText(1, 1, "Campus EMIS NUMBER: " & gCampusEMIS & " Staff ID: " & vedid)
            gridFields.SetText(1, 2, "Lecturer Teaching Information")
            gridFields.SetActiveCell(4, 5)
            ' Rows 1 and 2 hold the heading text set above; they stay hidden on screen and
            ' PrintAll shows them only while printing.
            For intCount = 1 To 2
                gridFields.Row = intCount
                gridFields.RowHidden = True
            Next intCount
            ' The loop runs once and hides only column 1.
            For x = 1 To 1
                gridFields.Col = x
                gridFields.ColHidden = True
            Next x
            gridFields.Width = 610
            gridFields.Height = 499
            Call GetTeaching()
        Catch ex As Exception
            ErrorMessage("frmEducatorTeaching2", Err.Description, "GetPage Routine", Err.Number)
        End Try
    End Sub
    Public WriteOnly Property EducatorId() As String
        Set(ByVal Value As String)
            vedid = Value
        End Set
    End Property
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Call Saveteaching()
            cmdSave.BackColor = SystemColors.Control
        Catch ex As Exception
            ErrorMessage("frmStaffQualification", Err.Description, "SavePage Routine", Err.Number)

        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' With the flag False, FormClosing does not end the application while this page closes to
        ' move to the next one; it is set back to True afterwards.
        closingFlag = False
        ' The ID is set before Show so that the next form's Load can use it.
        frmEducatorTeaching.EducatorId = vedid
        frmEducatorTeaching.Show()
        Me.Close()
        closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        frmSelectEducator.Show()
        Me.Close()
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            Call PrintAll(1)
        Catch ex As Exception
            ErrorMessage("frmEducatorTeaching2", Err.Description, "Print Routine", Err.Number)
        End Try

    End Sub
    Private Sub Saveteaching()
        Dim CellValue As Object = Nothing
        Dim intRow As Short
        Dim THours As Object = Nothing
        Dim TExp As Object = Nothing
        Dim TYears As Object = Nothing
        Dim Type As Object = Nothing

        ' Everything for this ID and year is removed first, so a field whose tick is cleared in
        ' the grid gets no row when the rows below are inserted again.
        cn.Execute("Delete * from tbl_LecturerTeachingFields where IDnumber = '" & Replace(vedid, "'", "''") & "' and surveyyear = " & gYear)
        ' Rows 5 to 16 map to OrganisingFieldCD 1 to 12 as row minus 4, so row 7 is saved as code
        ' 3. Column 4 holds the tick, and columns 6, 8 and 10 hold hours, experience and training
        ' years.
        For intRow = 5 To 16
            CellValue = Nothing
            Type = Nothing
            THours = Nothing
            TExp = Nothing
            TYears = Nothing

            gridFields.GetText(4, intRow, CellValue)
            If Val(CellValue) = "1" Then
                Type = intRow - 4
                gridFields.GetText(6, intRow, THours)
                gridFields.GetText(8, intRow, TExp)
                gridFields.GetText(10, intRow, TYears)
            End If
            If CellValue = "1" Then
                ' Cells that GetText left as Nothing are saved as 0.
                If THours Is Nothing Then
                    THours = 0
                End If
                If TExp Is Nothing Then
                    TExp = 0
                End If
                If TYears Is Nothing Then
                    TYears = 0
                End If
                cn.Execute("Insert into tbl_LecturerTeachingFields(CollegeEMISNumber,CampusEmisNumber,surveyyear,IDNumber,OrganisingFieldCD,Teachinghours,Teachingexperience,TrainingYears)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & gYear & ",'" & Replace(vedid, "'", "''") & "'," & Val(Type) & "," & Val(THours) & "," & Val(TExp) & "," & Val(TYears) & ")")
            End If
        Next

        CellValue = Nothing
        ' Row 19 is stored as code 13 and has no tick. It is saved when its hours cell in column 6
        ' is nonzero, and an empty cell counts as zero through Val.
        gridFields.GetText(6, 19, CellValue)
        If Not Val(CellValue) = "0" Then
            Type = 13
            THours = Nothing
            TExp = Nothing
            TYears = Nothing
            gridFields.GetText(6, 19, THours)
            gridFields.GetText(8, 19, TExp)
            gridFields.GetText(10, 19, TYears)
            cn.Execute("Insert into tbl_LecturerTeachingFields(CollegeEMISNumber,CampusEmisNumber,surveyyear,IDNumber,OrganisingFieldCD,Teachinghours,Teachingexperience,TrainingYears)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & gYear & ",'" & Replace(vedid, "'", "''") & "'," & Type & "," & Val(THours) & "," & Val(TExp) & "," & Val(TYears) & ")")
        End If
    End Sub
    Private Sub GetTeaching()
        Dim rowcount As Short

        rs = New ADODB.Recordset
        rs.Open("Select * from tbl_LecturerTeachingFields where IDnumber = '" & Replace(vedid, "'", "''") & "' and surveyyear = " & gYear, cn)
        Do While Not rs.EOF
            ' Codes below 13 go back to row code plus 4 with the tick set to "1", code 13 goes to
            ' row 19, and any other code is ignored.
            If rs.Fields.Item("OrganisingFieldCD").Value < 13 Then
                rowcount = rs.Fields.Item("OrganisingFieldCD").Value + 4
                gridFields.SetText(4, rowcount, "1")
                gridFields.SetText(6, rowcount, rs.Fields.Item("Teachinghours").Value)
                gridFields.SetText(8, rowcount, rs.Fields.Item("Teachingexperience").Value)
                gridFields.SetText(10, rowcount, rs.Fields.Item("Trainingyears").Value)
            ElseIf rs.Fields.Item("OrganisingFieldCD").Value = 13 Then
                gridFields.SetText(6, 19, rs.Fields.Item("Teachinghours").Value)
                gridFields.SetText(8, 19, rs.Fields.Item("Teachingexperience").Value)
                gridFields.SetText(10, 19, rs.Fields.Item("Trainingyears").Value)
            End If
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    Private Sub gridFields_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridFields.KeyDownEvent
        ' Any key press in the grid marks unsaved changes; cmdSave_Click restores the colour after
        ' a save that does not throw.
        cmdSave.BackColor = Color.Yellow
    End Sub
  
    ''' <summary>
    ''' A value below 2 passes True to PrintSheet and any other value passes False. The heading rows
    ''' are shown just for the print and hidden again after it.
    ''' </summary>
    Public Sub PrintAll(ByVal value As Short)
        Dim intCount As Short
        For intCount = 1 To 2
            gridFields.Row = intCount
            gridFields.RowHidden = False
        Next intCount
        If value < 2 Then
            gridFields.PrintSheet(True)
        Else
            gridFields.PrintSheet(False)
        End If
        intCount = 0
        For intCount = 1 To 2
            gridFields.Row = intCount
            gridFields.RowHidden = True
        Next intCount

    End Sub
    Private Sub frmEducatorTeaching2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The flag is True unless Next or Previous is closing this form, so closing the window
        ' directly ends the whole application.
        If closingFlag Then
            Application.Exit()
        End If
    End Sub
End Class
