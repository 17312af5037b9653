' Records, for one educator, the months with contact time and the subjects taught, for the
' college, campus and survey year held in shared globals. On load, the stored month ticks and
' subjects are read into two spreadsheet grids. Subjects are then added by picking from a list,
' filled either by a programme option or by a code or description search, and removed by grid line
' number. Any edit paints the Save button yellow; saving deletes the educator's stored rows for
' that year and re-inserts whatever the grids hold. EducatorId must be set before the form loads,
' and the navigation handlers clear the shared closingFlag while swapping forms so that closing
' this one does not end the application.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Public Class frmEducatorTeaching
    ''' <summary>
    ''' Shared by the loaders and GetsubjectCode; each opens a new recordset into it and closes it
    ''' before returning, so no call can rely on rows left by an earlier one.
    ''' </summary>
    Private rs As ADODB.Recordset
    ''' <summary>
    ''' Educator ID set through EducatorId; used in the caption and, with quotes doubled, in the
    ''' IDnumber filter of each load and save query.
    ''' </summary>
    Private vedid As String

    ''' <summary>
    ''' setHeading runs outside the Try, so a grid error there does not reach ErrorMessage; the two
    ''' readers then fill the grids for vedid.
    ''' </summary>
    Sub frmEducatorTeaching_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setHeading()
        Try
            Me.Text = Formcaption("Staff Details") & "-  ID number: " & vedid

            Call GetLecturerTime()
            Call GetTeachingSubjects()
        Catch ex As Exception
            Call ErrorMessage("frmEducatorTeaching", Err.Description, "Load Routine", Err.Number)
        End Try
    End Sub
    ''' <summary>
    ''' Write-only; the caller sets it before Show so that the Load handler has the ID it filters
    ''' by.
    ''' </summary>
    WriteOnly Property EducatorId() As String
        Set(ByVal value As String)
            vedid = value
        End Set
    End Property

    ''' <summary>
    ''' Adds the picked subject to the first empty line of the grid (rows 2 to 16, since row 1 holds
    ''' the heading) unless its code is already there. The item's ItemData is the subjectid, which
    ''' GetsubjectCode turns into the code that starts each grid line. If all fifteen lines are in
    ''' use, the loop ends without adding anything.
    ''' </summary>
    Private Sub cboSubject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubject.SelectedIndexChanged
        Dim rowno As Int16, subjectCode As String, subcount As Integer, test As String
        cboSubject.BackColor = System.Drawing.Color.White
        ' A cleared or unselected list reports -1, and there is nothing to add then.
        If cboSubject.SelectedIndex = -1 Then
            Exit Sub
        End If
        test = Nothing
        If Me.SubjectExists(Me.GetsubjectCode(VB6.GetItemData(cboSubject, cboSubject.SelectedIndex))) = False Then
            For rowno = 2 To 16
                test = Nothing
                gridSubjects.GetText(2, rowno, test)
                If test = "" Then
                    subcount = cboSubject.SelectedItem.ToString.Length
                    ' Text longer than 75 characters gets row height 20.
                    If subcount > 75 Then
                        gridSubjects.RowHeight(rowno) = 20
                    End If
                    gridSubjects.SetText(2, rowno, cboSubject.SelectedItem.ToString)
                    cmdSave.BackColor = System.Drawing.Color.Yellow
                    subjectCode = Me.GetsubjectCode(VB6.GetItemData(cboSubject, cboSubject.SelectedIndex))
                    Exit For
                End If

            Next
        Else

            Call UserMessage("The subject you have selected has already been assigned as a teaching subject.")

        End If
        ' The search box is emptied after every pick, whether or not a line was added.
        txtsearch.Focus()
        txtsearch.Text = ""
    End Sub
    ''' <summary>
    ''' Compares subjectCode with the text before the first space of each filled line, which is the
    ''' code in the "code description programme" layout the fillers write. Returns False when no
    ''' line matches, as the function's default value.
    ''' </summary>
    Private Function SubjectExists(ByVal subjectCode) As Boolean
        Dim rowno As Int16, test As String, x
        For rowno = 2 To 16
            test = Nothing

            gridSubjects.GetText(2, rowno, test)
            ' Empty lines, such as a gap left by Remove, are skipped and the lines below them are
            ' still compared.
            If test = "" Then
                Continue For
            End If
            ' For a line "X1 Sample Prog" this gives "X1".
            x = Mid$(test, 1, InStr(test, " ") - 1)
            If x = subjectCode Then
                SubjectExists = True
                Exit For
            End If
        Next
    End Function
    Private Sub cboSubject_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubject.DropDown
        cboSubject.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Every key is discarded (KeyAscii is forced to 0 and the event is marked handled), so the
    ''' list can only be chosen from, never typed into.
    ''' </summary>
    Private Sub cboSubject_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSubject.KeyPress
        Dim KeyAscii As Int16 = Asc(e.KeyChar)
        KeyAscii = 0
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Opens frmEducatorTeaching2 only when CheckSaveButton passes; closingFlag is cleared around
    ''' Close so that this form's FormClosing does not exit, and it is set back to True whether or
    ''' not the move happened.
    ''' </summary>
    Private Sub cmdForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForward.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) Then

            frmEducatorTeaching2.EducatorId = vedid
            frmEducatorTeaching2.Show()
            Close()
        End If

        closingFlag = True

    End Sub

    ''' <summary>
    ''' With optCode the search text must start the subject code; otherwise it may appear anywhere
    ''' in the description. For example, "AB" with optCode matches AB1 and ABX but not XAB.
    ''' </summary>
    Private Sub cmdGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGo.Click
        Dim rsSearch As ADODB.Recordset
        OpenCon()
        rsSearch = New ADODB.Recordset
        If optCode.Checked = True Then
            rsSearch.Open("Select subjectCode,subjectid,description,programme from lst_Subject where subjectcode like  '" & safesql(Me.txtsearch.Text) & "%'", ModDatabaseConnection.cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        Else
            rsSearch.Open("Select subjectCode,subjectid,description,programme from lst_Subject where description like  '%" & safesql(Me.txtsearch.Text) & "%'", ModDatabaseConnection.cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        End If
        cboSubject.Items.Clear()
        If rsSearch.EOF Then
            Call UserMessage("The subject could not be located")
        Else

            Do Until rsSearch.EOF
                cboSubject.Items.Add(New VB6.ListBoxItem(rsSearch.Fields("subjectcode").Value & " " & rsSearch.Fields("description").Value & " " & rsSearch.Fields("programme").Value, rsSearch.Fields("subjectid").Value))
                rsSearch.MoveNext()
            Loop
            ' Setting the index raises SelectedIndexChanged, so the first match goes to the grid
            ' at once by the same path as a user pick; the yellow comes after because that handler
            ' resets the colour to white.
            cboSubject.SelectedIndex = 0
            cboSubject.BackColor = System.Drawing.Color.Yellow

        End If

        rsSearch.Close()

    End Sub


    ''' <summary>
    ''' Switches to frmEducatorTeaching1 without calling CheckSaveButton.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        closingFlag = False
        frmEducatorTeaching1.EducatorId = vedid
        frmEducatorTeaching1.Show()
        Me.Close()
        closingFlag = True


    End Sub


    ''' <summary>
    ''' Returns to frmSelectEducator; closingFlag is cleared only while this form closes.
    ''' </summary>
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        frmSelectEducator.Show()
        Me.Close()
        closingFlag = True
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Dim j As Int16
        ' Only 1 to 15, the lines below the heading, are accepted; txtRow_KeyPress already limits
        ' typing to digits.
        If txtRow.Text Is Nothing OrElse txtRow.Text = "" OrElse Val(txtRow.Text) < 1 OrElse Val(txtRow.Text) > 15 Then
            Call UserMessage("Please enter a grid line number between 1 and 15 to remove.")
            Exit Sub
        End If

        j = Val(txtRow.Text) + 1
        gridSubjects.ClearRange(2, j, 6, j, True)
        cmdSave.BackColor = System.Drawing.Color.Yellow
        cmdRemove.BackColor = System.Drawing.SystemColors.Control
        txtRow.Text = ""


    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            SaveLecturerTime()
            SaveTeachingSubjects()
            ' The colour is reset once both saves have run, so a save that throws leaves the
            ' unsaved marker.
            cmdSave.BackColor = System.Drawing.SystemColors.Control
        Catch ex As Exception
            Call ErrorMessage("frmEducatrorTeaching", Err.Description, "Save Routine", Err.Number)

        End Try

    End Sub
    Private Sub SaveLecturerTime()
        Dim colno As Int16
        Dim test
        ' Deleting all of the educator's months for this college, campus and year first means
        ' unticked months are simply not re-inserted.
        cn.Execute("Delete * from tbl_LecturerContactMonth  where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and IDnumber = '" & Replace(vedid, "'", "''") & "'")
        For colno = 2 To 11

            test = Nothing
            ' Month ticks sit in columns 2 to 11 of row 3, and MonthCD is the column minus 1. For
            ' example, column 2 is stored as 1 and column 11 as 10.
            gridmonths.GetText(colno, 3, test)
            ' Only a cell text of exactly "1" counts as ticked; an empty cell or any other value
            ' is left out.
            If Not test Is Nothing Then
                If test = "1" Then
                    cn.Execute("Insert into tbl_LecturerContactMonth(CollegeEmisNumber,CampusEmisnumber,SurveyYear,IDnumber,MonthCD)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & gYear & ",'" & Replace(vedid, "'", "''") & "'," & colno - 1 & ")")

                End If

            End If
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the educator's subject rows from every grid row from 2 up to MaxRows, after
    ''' deleting the stored ones for the same college, campus, year and ID.
    ''' </summary>
    Private Sub SaveTeachingSubjects()
        Dim rowno As Int16
        Dim test
        Dim code
        Dim Level As Int32
        Dim hrs As Int32
        Dim exsector As Int32
        Dim TrainYears As Int32
        cn.Execute("Delete * from tbl_LecturerTeachingSubject  where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and IDnumber = '" & Replace(vedid, "'", "''") & "'")


        For rowno = 2 To Me.gridSubjects.MaxRows
            test = Nothing
            gridSubjects.GetText(2, rowno, test)
            If Not test Is Nothing Then
                If test <> "" Then
                    ' Columns 3, 4, 5 and 6 hold the level, hours, experience and training years,
                    ' as GetTeachingSubjects fills them.
                    Level = 0 : hrs = 0 : exsector = 0 : TrainYears = 0
                    gridSubjects.GetInteger(3, rowno, Level)
                    gridSubjects.GetInteger(4, rowno, hrs)
                    gridSubjects.GetInteger(5, rowno, exsector)
                    gridSubjects.GetInteger(6, rowno, TrainYears)

                    code = Nothing
                    ' The same split SubjectExists uses: the code is the text before the first
                    ' space.
                    code = Mid$(test, 1, InStr(test, " ") - 1)
                    If code Is Nothing And (Level <> 0 Or hrs <> 0 Or exsector <> 0 Or TrainYears <> 0) Then
                        Call UserMessage("Select enogh subjects for data filled in")
                        Exit Sub
                    ElseIf (code Is Nothing OrElse code = "") And (Level <> 0 Or hrs <> 0 Or exsector <> 0 Or TrainYears <> 0) Then
                        Call UserMessage("Select enogh subjects for data filled in")
                        Exit Sub

                    Else
                        If code IsNot Nothing Then
                            If code <> "" Then
                                ' Each number passes through Val before it goes into the SQL text;
                                ' only the ID and code are quoted, with embedded quotes doubled.
                                cn.Execute("Insert into tbl_LecturerTeachingSubject(CollegeEmisNumber,CampusEmisnumber,SurveyYear,IDnumber,SubjectCode,TeachingLevel,TeachingHours,TeachingExperience,TrainingYears)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & gYear & ",'" & Replace(vedid, "'", "''") & "','" & Replace(code, "'", "''") & "'," & Val(Level) & "," & Val(hrs) & "," & Val(exsector) & "," & Val(TrainYears) & ")")
                            End If
                        End If

                    End If
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Unchecking all four programme options means the next option chosen raises CheckedChanged as
    ''' checked and reloads the list from lst_subject.
    ''' </summary>
    Private Sub cmdSubject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubject.Click

        frmAddSubjects.Show()
        opt550.Checked = False
        optNCV.Checked = False
        optReport191.Checked = False
        optNSC.Checked = False
    End Sub
    ''' <summary>
    ''' Lists every lst_subject row whose programme equals subjectType, sorted by description, in
    ''' the same "code description programme" text, with subjectid as ItemData, that cmdGo_Click
    ''' uses.
    ''' </summary>
    Private Sub LoadSubjects(ByVal subjectType As String)
        OpenCon()
        rs = New ADODB.Recordset
        rs.Open("Select * from lst_subject where programme = '" & Replace(subjectType, "'", "''") & "' order by programme,description", cn, ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)
        cboSubject.Items.Clear()
        Do Until rs.EOF
            cboSubject.Items.Add(New VB6.ListBoxItem(rs.Fields("subjectcode").Value & " " & rs.Fields("description").Value & " " & rs.Fields("programme").Value, rs.Fields("subjectid").Value))
            rs.MoveNext()
        Loop
        rs.Close()

    End Sub

    ''' <summary>
    ''' Any key or mouse press on the months grid marks the form unsaved, whether or not a cell
    ''' changed.
    ''' </summary>
    Private Sub gridmonths_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridmonths.KeyDownEvent
        cmdSave.BackColor = System.Drawing.Color.Yellow
    End Sub

    Private Sub gridmonths_MouseDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_MouseDownEvent) Handles gridmonths.MouseDownEvent
        cmdSave.BackColor = System.Drawing.Color.Yellow
    End Sub


    ''' <summary>
    ''' Only key presses on the subject grid mark it unsaved; adding and removing lines set the
    ''' colour themselves.
    ''' </summary>
    Private Sub gridSubjects_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridSubjects.KeyDownEvent
        cmdSave.BackColor = System.Drawing.Color.Yellow
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when an option is cleared; the Checked test reloads only for the
    ''' newly chosen one, using its caption as the programme name.
    ''' </summary>
    Private Sub opt550_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt550.CheckedChanged
        If sender.Checked Then
            Call LoadSubjects(opt550.Text)
            txtsearch.Text = ""
        End If
    End Sub

    Private Sub optNCV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optNCV.CheckedChanged
        If sender.Checked Then
            Call LoadSubjects(optNCV.Text)
            txtsearch.Text = ""
        End If
    End Sub

    Private Sub optNSC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optNSC.CheckedChanged
        If sender.Checked Then
            Call LoadSubjects(optNSC.Text)
            txtsearch.Text = ""
        End If
    End Sub
    Private Sub optReport191_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optReport191.CheckedChanged
        If sender.Checked Then
            Call LoadSubjects(optReport191.Text)
            txtsearch.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Lets through codes 0 to 30, which include control keys such as Backspace, and digits 48 to
    ''' 57; everything else, including 31, is swallowed.
    ''' </summary>
    Private Sub txtRow_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRow.KeyPress
        Dim KeyAscii As Int16 = Asc(e.KeyChar)
        If KeyAscii > 30 Then
            If KeyAscii < 48 Or KeyAscii > 57 Then
                KeyAscii = 0
            End If
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Ticks each stored month in row 3 at column MonthCD + 1; for example, MonthCD 4 lands in
    ''' column 5. The grid is not cleared first, so ticks add to whatever it already shows.
    ''' </summary>
    Private Sub GetLecturerTime()
        Dim month As Int16
        rs = New ADODB.Recordset
        rs.Open("Select * from tbl_LecturerContactMonth  where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and IDnumber = '" & Replace(vedid, "'", "''") & "'", ModDatabaseConnection.cn, ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)
        Do Until rs.EOF
            month = rs.Fields("MonthCD").Value + 1
            gridmonths.SetText(month, 3, "1")
            rs.MoveNext()
        Loop

        rs.Close()
    End Sub
    Private Sub GetTeachingSubjects()
        Dim rowno As Int16
        Dim hrs, exsector
        Dim TrainYears
        ' rowno starts at 1 and is stepped before each write, so the first record lands on row 2,
        ' under the heading. The inner join leaves out stored subjects whose code has no
        ' lst_Subject row.
        rowno = 1
        rs = New ADODB.Recordset
        rs.Open("SELECT tbl_LecturerTeachingSubject.CollegeEmisNumber, tbl_LecturerTeachingSubject.CampusEmisNumber, " & _
            " tbl_LecturerTeachingSubject.SurveyYear, tbl_LecturerTeachingSubject.IDnumber, " & _
            " tbl_LecturerTeachingSubject.TeachingLevel, " & _
            " tbl_LecturerTeachingSubject.TeachingHours, tbl_LecturerTeachingSubject.SubjectCode, " & _
            " tbl_LecturerTeachingSubject.TeachingExperience, tbl_LecturerTeachingSubject.TrainingYears, " & _
            " lst_Subject.Description,lst_Subject.programme FROM lst_Subject " & _
            " INNER JOIN tbl_LecturerTeachingSubject ON lst_Subject.SubjectCode = tbl_LecturerTeachingSubject.SubjectCode  " & _
            " Where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear & " and IDnumber = '" & Replace(vedid, "'", "''") & "'", ModDatabaseConnection.cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)

        Dim Level
        Do Until rs.EOF
            rowno = rowno + 1
            Dim subjectCode As String = rs.Fields("SubjectCode").Value
            Dim subtext As String = rs.Fields("subjectcode").Value & " " & rs.Fields("description").Value & " " & rs.Fields("programme").Value
            hrs = rs.Fields("TeachingHours").Value
            exsector = rs.Fields("TeachingExperience").Value
            TrainYears = rs.Fields("TrainingYears").Value
            Level = rs.Fields("TeachingLevel").Value
            If subtext.Length > 75 Then
                gridSubjects.RowHeight(rowno) = 20
            End If
            gridSubjects.SetText(2, rowno, subtext)
            gridSubjects.SetInteger(3, rowno, Level)
            gridSubjects.SetInteger(4, rowno, hrs)
            gridSubjects.SetInteger(5, rowno, exsector)
            gridSubjects.SetInteger(6, rowno, TrainYears)

            rs.MoveNext()
        Loop
        rs.Close()
    End Sub
    ''' <summary>
    ''' Looks up a subject's code from its subjectid, reusing the shared rs; when no row matches,
    ''' the id itself is returned as text.
    ''' </summary>
    Private Function GetsubjectCode(ByRef vid As Int32) As String
        rs = New ADODB.Recordset
        rs.Open("Select subjectcode from lst_subject where subjectid =" & vid, ModDatabaseConnection.cn, ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)

        If Not rs.EOF Then
            GetsubjectCode = rs.Fields("subjectcode").Value
        Else
            GetsubjectCode = vid
        End If
        rs.Close()
    End Function
    ''' <summary>
    ''' Rows 1 and 2 of gridmonths are unhidden so that they appear in the captured image; they stay
    ''' visible afterwards.
    ''' </summary>
    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Dim rowno As Int16
        Try
            For rowno = 1 To 2
                gridmonths.Row = rowno
                gridmonths.RowHidden = False
            Next rowno
            PrintAll()
        Catch ex As Exception
            Call ErrorMessage("frmEducatorTraining", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub
    Sub PrintAll()

        PrintDocument1.Print()
    End Sub
    ''' <summary>
    ''' Draws the two captions at y 20 and 40 and the combined grid image below them at (20, 100),
    ''' all on one page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' call this function to get our bitmap back, which has both controls on it.
        Dim ctlBitmap As Bitmap
        ctlBitmap = printControls( _
            New Control() {gridmonths, gridSubjects}, _
            30)

        Dim strText As String = "Campus EMIS NUMBER: " & gCampusEMIS & " "
        Dim strText1 As String = "Lecturer Teaching Details"


        Dim font As New Font("Arial", 8)
        Dim brush As New SolidBrush(Color.Black)

        Dim w As Single = 350
        Dim h As Single = 30
        Dim x As Single = 20

        Dim y As Single = 20

        Dim rect As New RectangleF(x, y, w, h)
        Dim ypos As Single = 40
        Dim rect1 As New RectangleF(x, ypos, w, h)
        Dim pen As New Pen(Color.White)
        e.Graphics.DrawRectangle(pen, x, y, w, h)
        e.Graphics.DrawString(strText, font, brush, rect)
        e.Graphics.DrawString(strText1, font, brush, rect1)
        e.Graphics.DrawImage(ctlBitmap, 20, 100, ctlBitmap.Width, ctlBitmap.Height)

    End Sub

    ''' <summary>
    ''' Renders each control to its own bitmap with a one-pixel black border, then stacks the
    ''' bitmaps top to bottom with heightSpace pixels after each. The height is the sum: two
    ''' controls 200 and 300 high with spacing 30 give 200+30+300+30 = 560. The width is taken from
    ''' the last control only.
    ''' </summary>
    Private Function printControls(ByVal controls() As Control, ByVal heightSpace As Integer) As Bitmap
        Dim startX As Integer = 0
        Dim startY As Integer = 0

        Dim totH As Integer = 0
        Dim totW As Integer = 0

        Dim controlBitmaps(controls.Length - 1) As Bitmap

        For i As Integer = 0 To controls.Length - 1

            Dim c As Control = controls(i)

            Dim bitmap As New Bitmap(c.Width, c.Height)
            c.DrawToBitmap(bitmap, New Rectangle(0, 0, c.Width, c.Height))

            Dim g As Graphics = Graphics.FromImage(bitmap)

            g.DrawRectangle(Pens.Black, 0, 0, bitmap.Width - 1, bitmap.Height - 1)

            controlBitmaps(i) = bitmap
            g.Dispose()


            totW = bitmap.Width
            totH += bitmap.Height + heightSpace

        Next

        Dim ctlBitmap As New Bitmap(totW, totH)
        Dim gr As Graphics = Graphics.FromImage(ctlBitmap)

        For Each cb As Bitmap In controlBitmaps

            gr.DrawImage(cb, New Point(startX, startY))
            startY += cb.Height + heightSpace

        Next
        ' The colour found at pixel (4, 55) and pure lime are both made transparent across the
        ' whole image; GetPixel needs the image to be at least 5 wide and 56 high.
        Dim c1 = ctlBitmap.GetPixel(4, 55)
        ctlBitmap.MakeTransparent(c1)
        Dim c2 = Color.Lime
        ctlBitmap.MakeTransparent(c2)
        gr.Dispose()
        Return ctlBitmap
    End Function

    ''' <summary>
    ''' closingFlag is shared with the navigation handlers, which clear it while swapping forms;
    ''' when it is set, closing this form ends the whole application.
    ''' </summary>
    Private Sub frmEducatorTeaching_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If closingFlag Then
            Application.Exit()
        End If

    End Sub
    ''' <summary>
    ''' Row 1, column 2 of the subject grid holds this heading with the survey year, which is why
    ''' subjects start at row 2.
    ''' </summary>
    Private Sub setHeading()
        Dim lblstring As String = "Indicate the subjects that you are teaching in " & gYear.ToString & " for Report 191, NC(V) and REPORT 550 or NSC (Grade 10 -12)."
        gridSubjects.SetText(2, 1, lblstring)
    End Sub

End Class
