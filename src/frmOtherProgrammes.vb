' Loads, edits, checks, saves and prints three grids of enrolment data for the college, campus and
' survey year held in gCollegeEMIS, gCampusEMIS and gYear: a list of level 5 programmes, plus NSC
' and AET counts split by population group and gender. Loading fills the grids from their tables,
' then reads three control totals into text boxes, and Checktotals colours each grid's total cells
' red or lime against them. Saving clears every table for the current college, campus and year,
' then inserts the grids again. Key presses mark unsaved edits by turning the save button yellow,
' and the shared closingFlag decides whether closing the form ends the application.
Imports ADODB

Public Class frmOtherProgrammes
    Public Sub frmOtherProgrammes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Puts the cursor on the first programme-name cell, at column 2, row 5, which is the
            ' first data row that Savelevel5 reads.
            gridlevel5.SetActiveCell(2, 5)

            ' The connection cn must be open before any Get routine runs, because they all query
            ' through it.
            OpenCon()
            Me.Text = Formcaption("STUDENT ENROLMENT")
            'retrieve values for level 5 data
            Call GetLevel5()
            Call GetAET()
            Call GetNSC()
            ' The control totals are loaded after the grids and before Checktotals, because
            ' Checktotals compares these text boxes against grid cells.
            txtL5.Text = GetcontrolTotal(12)
            txtNSC.Text = GetcontrolTotal(13)
            txtAET.Text = GetcontrolTotal(15)
            Checktotals()

        Catch ex As Exception
            ErrorMessage("frmOtherProgrammes", Err.Description, "Get Data Routine", Err.Number)
        End Try
    End Sub


    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try

            ' Recolours the total cells from the current values before saving, but a mismatch does
            ' not stop the save.
            Checktotals()
            ' The three saves run in order with no transaction. If one throws, the rest are
            ' skipped and the button stays yellow, so a table that was already rewritten stays
            ' rewritten.
            Savelevel5()
            SaveNSC()

            SaveAET()
            ' Resetting the colour clears the yellow mark that the grid KeyDown handlers set on
            ' any edit.
            cmdSave.BackColor = SystemColors.Control
        Catch ex As Exception
            ErrorMessage("frmOtherProgrammes", Err.Description, "Save Data Routine", Err.Number)
        End Try
    End Sub
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' closingFlag is cleared so that the Me.Close below does not reach Application.Exit in
        ' FormClosing. It is set back to True afterwards whether or not navigation went ahead.
        closingFlag = False
        ' Navigation goes ahead only when CheckSaveButton, given the save button and this form,
        ' returns True.
        If CheckSaveButton(cmdSave, Me) Then
            frmPage12_1.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' The same pattern as cmdNext, except that it goes back to frmPage9_1.
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) Then
            frmPage9_1.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        ' The same pattern, except that it opens the main menu in edit mode.
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) Then
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            PrintAll()
        Catch ex As Exception
            ErrorMessage("frmProgrammes", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the NSC grid (columns 3 to 12, rows 5 to 7) to tbl_StudentPopulationGroupNSC as one
    ''' row per non-zero cell, which GetNSC reads back into the same cells.
    ''' </summary>
    Private Sub SaveNSC()

        Dim gender As Short
        Dim popGroup As Short
        ' Deleting first means the inserts below replace the whole set for this college, campus
        ' and year. No duplicates build up, and a cell cleared to blank or zero simply has no row.
        cn.Execute("Delete * from tbl_StudentPopulationGroupNSC where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear)
        Dim gridValue As Object
        For col As Short = 3 To 12
            For row As Short = 5 To 7

                Dim grade As Short
                ' Rows 5, 6 and 7 are stored as grades 10, 11 and 12.
                grade = row + 5
                ' Even offsets from column 3 are gender 1 and odd offsets are gender 2. For
                ' example, column 8 gives an offset of 5 and so gender 2.
                Select Case col - 3

                    Case 0, 2, 4, 6, 8
                        gender = 1

                    Case 1, 3, 5, 7, 9
                        gender = 2
                End Select

                ' Each pair of columns is one population group, so the group is offset \ 2 + 1.
                ' Column 8 (offset 5) gives group 3, so that cell is saved as group 3, gender 2.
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

                gridValue = Nothing

                gridNSC.GetText(col, row, gridValue)

                If gridValue IsNot Nothing Then
                    ' Blank cells and text that Val reads as 0 are skipped. Only non-zero
                    ' quantities become rows.
                    If Val(gridValue) <> 0 Then


                        cn.Execute("Insert into tbl_StudentPopulationGroupNSC(" & _
                              "CollegeEmisNumber," & _
                              "CampusEmisnumber," & _
                              "Grade," & _
                              "PopulationGroupCD," & _
                              "GenderCD," & _
                              "SurveyYear," & _
                              "Quantity" & _
                              ")VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & _
                               grade & "," & _
                               popGroup & "," & _
                               gender & "," & _
                               gYear & "," & _
                               Val(gridValue) & _
                               ")")
                    End If

                End If

            Next

        Next

    End Sub

    Private Sub GetNSC()
        Try

            Dim rsEnrolment As Recordset
            Dim row As Short
            Dim col As Short
            rsEnrolment = New Recordset
            ' Reads the same college, campus and year scope that SaveNSC deletes and rewrites.
            rsEnrolment.Open("Select * from tbl_StudentPopulationGroupNSC where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear, cn)
            Do While Not rsEnrolment.EOF
                row = rsEnrolment.Fields("Grade").Value - 5
                Select Case rsEnrolment.Fields("populationgroupcd").Value

                    Case 1

                        If rsEnrolment.Fields("gendercd").Value = 1 Then
                            col = 3
                        End If
                        If rsEnrolment.Fields("gendercd").Value = 2 Then
                            col = 4
                        End If

                    Case 2

                        If rsEnrolment.Fields("gendercd").Value = 1 Then
                            col = 5
                        End If
                        If rsEnrolment.Fields("gendercd").Value = 2 Then
                            col = 6
                        End If

                    Case 3
                        If rsEnrolment.Fields("gendercd").Value = 1 Then
                            col = 7
                        End If
                        If rsEnrolment.Fields("gendercd").Value = 2 Then
                            col = 8
                        End If

                    Case 4
                        If rsEnrolment.Fields("gendercd").Value = 1 Then
                            col = 9
                        End If
                        If rsEnrolment.Fields("gendercd").Value = 2 Then
                            col = 10
                        End If
                    Case 5
                        If rsEnrolment.Fields("gendercd").Value = 1 Then
                            col = 11
                        End If
                        If rsEnrolment.Fields("gendercd").Value = 2 Then
                            col = 12
                        End If

                End Select

                ' The column is 2 × group + gender and the row is Grade − 5, the reverse of SaveNSC.
                ' For example, group 3, gender 2, Grade 11 lands in column 8, row 6.
                gridNSC.SetText(col, row, rsEnrolment.Fields("quantity").Value)


                rsEnrolment.MoveNext()
            Loop
            rsEnrolment.Close()

        Catch ex As Exception
            ' The error is shown here instead of reaching Load's handler, so loading carries on
            ' with the next grid.
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Compares each grid's total cells with the matching control-total text box and colours those
    ''' two cells lime when they agree and red when they do not. The ElseIf always holds when the If
    ''' fails, so one of the two colours is always applied.
    ''' </summary>
    Private Sub Checktotals()

        Dim LevelH As Object = Nothing
        ' Row 10, columns 5 and 6 of gridlevel5 are added together and compared with txtL5. For
        ' example, 25 + 15 against a total of 40 gives lime, and 24 + 15 gives red.
        gridlevel5.GetText(5, 10, LevelH)

        Dim LevelL As Object = Nothing
        gridlevel5.GetText(6, 10, LevelL)
        If Val(txtL5.Text) <> Val(LevelH) + Val(LevelL) Then
            ' BackColor applies to the cell picked by the Row and Col just before it, so each Row
            ' and Col pair has to be set first.
            gridlevel5.Row = 10
            gridlevel5.Col = 5
            gridlevel5.BackColor = Color.Red
            gridlevel5.Row = 10
            gridlevel5.Col = 6
            gridlevel5.BackColor = Color.Red
        ElseIf Val(txtL5.Text) = Val(LevelH) + Val(LevelL) Then
            gridlevel5.Row = 10
            gridlevel5.Col = 5
            gridlevel5.BackColor = Color.Lime
            gridlevel5.Row = 10
            gridlevel5.Col = 6
            gridlevel5.BackColor = Color.Lime

        End If

        Dim NSC As Object = Nothing
        ' For NSC, the cells compared are row 8, columns 13 and 14, just below the data rows 5 to
        ' 7 that SaveNSC stores.
        gridNSC.GetText(13, 8, NSC)
        Dim Univ As Object = Nothing
        gridNSC.GetText(14, 8, Univ)
        If Val(txtNSC.Text) <> Val(NSC) + Val(Univ) Then
            gridNSC.Row = 8
            gridNSC.Col = 13
            gridNSC.BackColor = Color.Red
            gridNSC.Row = 8
            gridNSC.Col = 14
            gridNSC.BackColor = Color.Red
        ElseIf Val(txtNSC.Text) = Val(NSC) + Val(Univ) Then
            gridNSC.Row = 8
            gridNSC.Col = 13
            gridNSC.BackColor = Color.Lime
            gridNSC.Row = 8
            gridNSC.Col = 14
            gridNSC.BackColor = Color.Lime

        End If

        '----

        Dim ANC As Object = Nothing
        ' For AET, the cells compared are row 9, columns 13 and 14, just below the data rows 5 to
        ' 8 that SaveAET stores.
        gridAET.GetText(13, 9, ANC)
        Dim SANC As Object = Nothing
        gridAET.GetText(14, 9, SANC)
        If Val(txtAET.Text) <> Val(ANC) + Val(SANC) Then
            gridAET.Row = 9
            gridAET.Col = 13
            gridAET.BackColor = Color.Red
            gridAET.Row = 9
            gridAET.Col = 14
            gridAET.BackColor = Color.Red
        ElseIf Val(txtAET.Text) = Val(ANC) + Val(SANC) Then
            gridAET.Row = 9
            gridAET.Col = 13
            gridAET.BackColor = Color.Lime
            gridAET.Row = 9
            gridAET.Col = 14
            gridAET.BackColor = Color.Lime

        End If

    End Sub

    ''' <summary>
    ''' Rewrites tbl_Level5Programmes from rows 5 to 9 of gridlevel5, where columns 2 to 6 hold the
    ''' name, level, institution, male count and female count.
    ''' </summary>
    Private Sub Savelevel5()
        Dim RowCount As Short
        Dim programmeName As String
        Dim InstitutionHE As Object
        Dim ProgrammeLevel As Object
        Dim MaleEnrolment As Object
        Dim FemaleEnrolment As Object
        ' As with the other saves, deleting the scope first makes the grid the full record set, so
        ' a row cleared in the grid disappears from the table.
        cn.Execute("Delete * from tbl_Level5Programmes where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear)

        For RowCount = 5 To 9
            programmeName = Nothing
            gridlevel5.GetText(2, RowCount, programmeName)
            ProgrammeLevel = Nothing
            gridlevel5.GetText(3, RowCount, ProgrammeLevel)
            InstitutionHE = Nothing
            gridlevel5.GetText(4, RowCount, InstitutionHE)
            MaleEnrolment = Nothing
            gridlevel5.GetText(5, RowCount, MaleEnrolment)
            FemaleEnrolment = Nothing
            gridlevel5.GetText(6, RowCount, FemaleEnrolment)

            ' A row is stored only when both the programme name and the institution are filled in.
            ' A row with numbers but no name or institution is dropped.
            If programmeName IsNot Nothing And InstitutionHE IsNot Nothing Then
                If programmeName <> "" And CStr(InstitutionHE) <> "" Then
                    ' The text fields go through safesql and are quoted. The level and both counts
                    ' go through Val, so blank or non-numeric entries are saved as 0.
                    cn.Execute("Insert into tbl_level5programmes(" & _
                          "CollegeEmisNumber," & _
                          "CampusEmisnumber," & _
                          "ProgrammeName," & _
                          "InstitutionHE," & _
                          "ProgrammeLevel," & _
                          "MaleEnrolment," & _
                          "SurveyYear," & _
                          "FemaleEnrolment" & _
                          ")VALUES(" & gCollegeEMIS & "," & gCampusEMIS & ",'" & _
                           safesql(programmeName) & "','" & _
                           safesql(InstitutionHE) & "'," & _
                           Val(ProgrammeLevel) & "," & _
                           Val(MaleEnrolment) & "," & _
                           gYear & "," & _
                          Val(FemaleEnrolment) & _
                          ")")
                    gridlevel5.SetText(6, 1, "1")    'flag to display saved data
                End If

            End If

        Next

        Dim chk As Object = Nothing
        gridlevel5.GetText(6, 1, chk)
        ' After the loop, a flag cell that reads 0 is changed to "2", while a "1" written above is
        ' left as it is.
        If chk IsNot Nothing Then
            If chk = 0 Then
                gridlevel5.SetText(6, 1, "2")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Fills gridlevel5 from tbl_Level5Programmes, one record per row starting at row 5. Savelevel5
    ''' reads back only rows 5 to 9.
    ''' </summary>
    Private Sub GetLevel5()
        Try

            Dim rsEnrolment As Recordset
            Dim Dataline As Short
            rsEnrolment = New Recordset
            rsEnrolment.Open("Select * from tbl_Level5Programmes where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear, cn)
            ' Row 5 is the first data row, matching the first row that Savelevel5 reads.
            Dataline = 5
            Do While Not rsEnrolment.EOF

                gridlevel5.SetText(2, Dataline, rsEnrolment.Fields("programmename").Value)
                gridlevel5.SetText(3, Dataline, rsEnrolment.Fields("programmelevel").Value)
                gridlevel5.SetText(4, Dataline, rsEnrolment.Fields("InstitutionHE").Value)
                gridlevel5.SetText(5, Dataline, rsEnrolment.Fields("maleenrolment").Value)
                gridlevel5.SetText(6, Dataline, rsEnrolment.Fields("femaleenrolment").Value)
                ' Any record at all sets the flag cell to "1", the same value that Savelevel5
                ' writes after a successful insert.
                gridlevel5.SetText(6, 1, "1")    'flag to display saved data
                rsEnrolment.MoveNext()
                Dataline = Dataline + 1
            Loop
            rsEnrolment.Close()
            Dim chk As Object = Nothing
            gridlevel5.GetText(6, 1, chk)
            If chk IsNot Nothing Then
                ' With no records, a flag cell that reads 0 becomes "2", the same rule that
                ' Savelevel5 applies.
                If chk = 0 Then
                    gridlevel5.SetText(6, 1, "2")
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' Works like SaveNSC on gridAET, but covers rows 5 to 8 and writes the level into AETLevel
    ''' instead of Grade.
    ''' </summary>
    Private Sub SaveAET()

        Dim gender As Short
        Dim popGroup As Short
        cn.Execute("Delete * from tbl_StudentPopulationGroupAET where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear)
        Dim gridValue As Object
        For col As Short = 3 To 12
            For row As Short = 5 To 8

                Dim grade As Short
                ' Rows 5 to 8 are stored as AETLevel 10 to 13, which GetAET turns back into rows
                ' by subtracting 5.
                grade = row + 5
                ' The column rules are the same as in SaveNSC: even offsets are gender 1, odd
                ' offsets are gender 2, and each pair of columns is one population group.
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

                gridValue = Nothing

                gridAET.GetText(col, row, gridValue)

                ' As in SaveNSC, empty and zero cells produce no row.
                If gridValue IsNot Nothing Then
                    If Val(gridValue) <> 0 Then


                        cn.Execute("Insert into tbl_StudentPopulationGroupAET(" & _
                              "CollegeEmisNumber," & _
                              "CampusEmisnumber," & _
                              "AETLevel," & _
                              "PopulationGroupCD," & _
                              "GenderCD," & _
                              "SurveyYear," & _
                              "Quantity" & _
                              ")VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & _
                               grade & "," & _
                               popGroup & "," & _
                               gender & "," & _
                               gYear & "," & _
                               Val(gridValue) & _
                               ")")
                    End If

                End If

            Next

        Next

    End Sub

    Private Sub GetAET()
        Try

            Dim rsEnrolment As Recordset
            Dim row As Short
            Dim col As Short
            rsEnrolment = New Recordset
            ' Reads the same scope that SaveAET deletes and rewrites.
            rsEnrolment.Open("Select * from tbl_StudentPopulationGroupAET where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & gYear, cn)
            Do While Not rsEnrolment.EOF
                row = rsEnrolment.Fields("AETLevel").Value - 5
                Select Case rsEnrolment.Fields("populationgroupcd").Value

                    Case 1

                        If rsEnrolment.Fields("gendercd").Value = 1 Then
                            col = 3
                        End If
                        If rsEnrolment.Fields("gendercd").Value = 2 Then
                            col = 4
                        End If

                    Case 2

                        If rsEnrolment.Fields("gendercd").Value = 1 Then
                            col = 5
                        End If
                        If rsEnrolment.Fields("gendercd").Value = 2 Then
                            col = 6
                        End If

                    Case 3
                        If rsEnrolment.Fields("gendercd").Value = 1 Then
                            col = 7
                        End If
                        If rsEnrolment.Fields("gendercd").Value = 2 Then
                            col = 8
                        End If

                    Case 4
                        If rsEnrolment.Fields("gendercd").Value = 1 Then
                            col = 9
                        End If
                        If rsEnrolment.Fields("gendercd").Value = 2 Then
                            col = 10
                        End If
                    Case 5
                        If rsEnrolment.Fields("gendercd").Value = 1 Then
                            col = 11
                        End If
                        If rsEnrolment.Fields("gendercd").Value = 2 Then
                            col = 12
                        End If

                End Select

                ' Same layout as GetNSC, with the row AETLevel − 5, so AETLevel 13 returns to grid
                ' row 8, the last row SaveAET reads.
                gridAET.SetText(col, row, rsEnrolment.Fields("quantity").Value)


                rsEnrolment.MoveNext()
            Loop
            rsEnrolment.Close()

        Catch ex As Exception
            ' As in GetNSC, the error is shown locally so that loading continues.
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Any key pressed in a grid turns the save button yellow to mark unsaved edits. cmdSave_Click
    ''' turns it back.
    ''' </summary>
    Private Sub gridlevel5_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridlevel5.KeyDownEvent
        cmdSave.BackColor = Color.Yellow
    End Sub

    Private Sub gridNSC_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridNSC.KeyDownEvent
        cmdSave.BackColor = Color.Yellow
    End Sub

    Private Sub gridAET_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridAET.KeyDownEvent
        cmdSave.BackColor = Color.Yellow
    End Sub


    ''' <summary>
    ''' Print raises PrintDocument1's PrintPage event, which draws the whole page.
    ''' </summary>
    Public Sub PrintAll()

        PrintDocument1.Print()

    End Sub

    ''' <summary>
    ''' Draws one page: the campus number at the top, the title below it, and a single picture of
    ''' all three grids from y = 90 down.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, _
         ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
         Handles PrintDocument1.PrintPage

        Dim bmpControls As Bitmap
        ' The grids are stacked top to bottom in this order, with 30 pixels between them.
        bmpControls = Me.printControls(New Control() {Me.gridlevel5, Me.gridNSC, Me.gridAET}, 30)

        Dim Campus As String = "Campus EMIS NUMBER: " & gCampusEMIS & " "
        Dim text As String = "Student Enrolment Information"

        Dim font As New Font("Arial", 8) 'font used for printing
        Dim brush As New SolidBrush(Color.Black) 'brush used for printing

        Dim x As Single = 20 'X position on page
        Dim y As Single = 20 'Y position on page
        Dim width As Single = 350 'width of text (text is wrapped)
        Dim height As Single = 30 'height of text, fonts will be cropped

        ' Text is wrapped within 350 units of width. Anything that goes past the 30-unit height is
        ' cut off.
        Dim rectangle As New RectangleF(x, y, width, height)
        Dim titleY As Single = 40
        Dim titleRectangle As New RectangleF(x, titleY, width, height)

        Dim pWhite As New Pen(Color.White)

        ' The rectangle is drawn in white around the campus line's area, so it does not show on a
        ' white page.
        e.Graphics.DrawRectangle(pWhite, x, y, width, height)

        e.Graphics.DrawString(Campus, font, brush, rectangle)
        e.Graphics.DrawString(text, font, brush, titleRectangle)

        e.Graphics.DrawImage(bmpControls, 20, 90, bmpControls.Width, bmpControls.Height)
        ' Every GDI object made in this handler is released here, including the combined bitmap
        ' from printControls.
        bmpControls.Dispose() : font.Dispose() : brush.Dispose() : pWhite.Dispose()

    End Sub

    ''' <summary>
    ''' Draws each control into its own bitmap with a black border, then stacks those bitmaps down
    ''' one bitmap, leaving heightSpace pixels after each one.
    ''' </summary>
    Private Function printControls(ByVal controls() As Control, ByVal heightSpace As Integer) As Bitmap

        Dim startX As Integer = 0
        Dim startY As Integer = 0

        Dim totalHeight As Integer = 0
        Dim totalWidth As Integer = 0

        Dim maxWidth As Integer = 0

        Dim bitMaps(controls.Length - 1) As Bitmap

        For x As Integer = 0 To controls.Length - 1 'Get the max height and width of all the combined controls
            Dim c As Control = controls(x)
            ' Each bitmap is the control's full client size, so a grid is captured as it is laid
            ' out on screen, not as its full contents.
            Dim bitMap As New Bitmap(c.Width, c.Height)

            c.DrawToBitmap(bitMap, New Rectangle(0, 0, c.Width, c.Height))

            Dim g As Graphics = Graphics.FromImage(bitMap)

            g.DrawRectangle(Pens.Black, 0, 0, bitMap.Width, bitMap.Height)

            bitMaps(x) = bitMap

            g.Dispose()

            maxWidth = bitMap.Width
            ' The height includes the gap after every control, the last one too. For example,
            ' grids 200, 150 and 180 high with a gap of 30 give 200 + 30 + 150 + 30 + 180 + 30 =
            ' 620.
            totalHeight += bitMap.Height + heightSpace
        Next

        Dim bitMap1 As New Bitmap(maxWidth, totalHeight)
        Dim g1 As Graphics = Graphics.FromImage(bitMap1)

        ' startY moves down by each bitmap's height plus the gap, using the same sum as
        ' totalHeight, so the last bitmap ends 30 pixels above the bottom.
        For Each bitm As Bitmap In bitMaps 'Now draw all the controls into one
            g1.DrawImage(bitm, New Point(startX, startY))
            startY += bitm.Height + heightSpace
        Next

        Dim backAreaColor As Color = bitMap1.GetPixel(5, 5) 'Strange but the grid has a dark border. Make that part of the picture transparent

        bitMap1.MakeTransparent(backAreaColor)

        ' Red and lime are the colours that Checktotals puts on the total cells. Making them
        ' transparent keeps the check colours off the printed page.
        Dim colorRemove1 As Color = Color.Red
        bitMap1.MakeTransparent(colorRemove1)

        Dim colorRemove2 As Color = Color.Lime
        bitMap1.MakeTransparent(colorRemove2)
        g1.Dispose()

        Return bitMap1

    End Function

    ''' <summary>
    ''' Closing the form in any way other than the navigation buttons, which clear closingFlag
    ''' first, ends the whole application.
    ''' </summary>
    Private Sub frmOtherProgrammes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub
End Class
