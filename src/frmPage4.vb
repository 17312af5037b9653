''' <summary>
''' Shows, saves and prints staff counts for one campus and survey year in two spreadsheet grids. On
''' load it opens the connection and fills gridPage4_2 from tbl_StaffCount and gridLectureStaff from
''' tbl_LectureStaff, turning each record's code columns into a fixed cell position. Saving reverses
''' that mapping: it deletes the campus-year rows and inserts one row per non-zero cell. A key press
''' in either grid turns the save button yellow, and Save sets it back to the control colour. The
''' navigation handlers clear closingFlag while they switch forms, so the FormClosing handler does
''' not end the application, and then set it again.
''' </summary>
Public Class frmPage4
    ''' <summary>
    ''' Shared by GetStaffData and GetDegreeData; each assigns a new recordset and closes it before
    ''' returning.
    ''' </summary>
    Dim rs As ADODB.Recordset

    Public Sub frmPage4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Turn on yellow border around cell
            Me.gridPage4_2.SetActiveCell(4, 4)


            Me.Text = Formcaption("Staff Survey")
            ' The connection must be open before the two loaders, since both query through cn.
            OpenCon()
            GetStaffData()
            GetDegreeData()
        Catch ex As Exception
            ' The message is built from the Err object rather than from ex.
            ErrorMessage("frmPage4", Err.Description, "GetPage Routine", Err.Number)
        End Try
    End Sub
    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        'This takes you back to the main menu
        closingFlag = False

        If CheckSaveButton(cmdSave, Me) = True Then
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
            Me.Close()
        End If

        ' The flag is restored so a later close of this form, such as from its title bar, ends the
        ' application.
        closingFlag = True
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        'This will save you previous changes and open the Page 5
        closingFlag = False

        If CheckSaveButton(cmdSave, Me) = True Then
            'note that page 5 only shows for govt. college
            If studentFlag = True Then
                frmStudentTotal.Show()
            Else
                frmSelectEducator.Show()
            End If

            Me.Close()
        End If

        closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        'This will save you previous changes and open the previous page
        closingFlag = False

        If CheckSaveButton(cmdSave, Me) = True Then
            frmHostels.Show()
            Me.Close()
        End If

        closingFlag = True
    End Sub

    '################################################## SAVE ########################################################

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Try
            ' Staff data is saved first; if it throws, the degree data is not saved and the button
            ' keeps its yellow colour, because the colour reset is skipped.
            SaveStaffData()
            SaveDegreeData()
            cmdSave.BackColor = SystemColors.Control
        Catch ex As Exception
            ErrorMessage("frmPage4", Err.Description, "SavePage Routine", Err.Number)
        End Try

    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            PrintAll()
        Catch ex As Exception
            ErrorMessage("frmPage4", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub

    Private Sub gridPage4_2_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridPage4_2.KeyDownEvent
        Me.cmdSave.BackColor = System.Drawing.Color.Yellow
    End Sub
    ''' <summary>
    ''' Replaces every tbl_StaffCount row for the campus and year with the grid's 48 cells (rows 4
    ''' to 9 by columns 4 to 11). It first deletes, then inserts only the non-zero cells, so cleared
    ''' cells leave no row behind.
    ''' </summary>
    Private Sub SaveStaffData()
        Dim col As Int16
        Dim row As Int16
        ' Left untyped so the grid's GetText can return any value into it by reference.
        Dim quantity
        Dim staffCategory As Int16
        Dim appointment As Int16
        Dim gender As Int16
        Dim remuneration As Int16
        Dim duration As Int16

        'First delete existing rows
        cn.Execute("Delete * from tbl_StaffCount where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & CInt(gYear))

        'Now save new entries
        For row = 4 To 9

            ' Each row gives a staff category and gender. Each column offset (col - 4, from 0 to
            ' 7) is split three ways: its lowest bit picks the appointment nature, the next bit
            ' the duration, and the highest bit the remuneration.
            For col = 4 To 11

                'Staff category and gender

                Select Case row - 4
                    ' Rows pair up per category, and the second row of each pair is gender 2. For
                    ' example, row 7 gives offset 3, so category 2 and gender 2.
                    Case 0, 1
                        staffCategory = 1
                        If row = 4 Then gender = 1
                        If row = 5 Then gender = 2
                    Case 2, 3
                        staffCategory = 2
                        If row = 6 Then gender = 1
                        If row = 7 Then gender = 2
                    Case 4, 5
                        staffCategory = 3
                        If row = 8 Then gender = 1
                        If row = 9 Then gender = 2
                End Select

                'Select appointment nature
                Select Case col - 4
                    ' Even offsets give appointment 1. For example, column 9 is offset 5, which is
                    ' odd, so appointment 2; it also gives duration 1 and remuneration 2.
                    Case 0, 2, 4, 6
                        appointment = 1
                    Case 1, 3, 5, 7
                        appointment = 2
                End Select
                'select duration
                Select Case col - 4
                    Case 0, 1, 4, 5
                        duration = 1
                    Case 2, 3, 6, 7
                        duration = 2
                End Select

                'col represents remuneration
                Select Case col - 4
                    Case 0, 1, 2, 3
                        remuneration = 1
                    Case 4, 5, 6, 7
                        remuneration = 2
                End Select

                ' Reset before each read so the previous cell's value is not reused.
                quantity = Nothing

                Me.gridPage4_2.GetText(col, row, quantity)
                'Only write record if anything has been entered
                If quantity IsNot Nothing Then
                    ' Val turns blank, zero or non-numeric text into 0, so such cells produce no
                    ' record and load back as empty.
                    If Val(quantity) <> 0 Then
                        cn.Execute("Insert into tbl_StaffCount(CollegeEmisNumber,CampusEmisnumber,StaffcategoryCD,GenderCD,RemunerationCD,DurationCD,AppointmentnatureCD,surveyyear,quantity)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & staffCategory & "," & gender & "," & remuneration & "," & duration & "," & appointment & "," & gYear & "," & Val(quantity) & ")")
                    End If
                End If


            Next col
        Next row
    End Sub

    ''' <summary>
    ''' Replaces the tbl_LectureStaff rows for the campus and year with the 4 by 4 block at columns
    ''' 3 to 6 and rows 3 to 6, using the same delete-then-insert-non-zero rule as SaveStaffData.
    ''' </summary>
    Private Sub SaveDegreeData()
        Dim col As Int16
        Dim row As Int16
        Dim degree As Int16
        Dim quantity
        Dim gender As Int16
        Dim [rem] As Int16

        'First delete existing rows
        cn.Execute("Delete * from tbl_LectureStaff where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & CInt(gYear))

        'Now save new entries
        For col = 3 To 6
            For row = 3 To 6
                Select Case col - 3
                    ' Columns 3 and 4 are remuneration 1 and columns 5 and 6 are remuneration 2;
                    ' within each pair the first column is gender 1. For example, column 5 gives
                    ' remuneration 2 and gender 1.
                    Case 0, 1
                        [rem] = 1
                        If col = 3 Then gender = 1
                        If col = 4 Then gender = 2
                    Case 2, 3
                        [rem] = 2
                        If col = 5 Then gender = 1
                        If col = 6 Then gender = 2
                End Select
                ' Rows 3 to 6 map to degree type codes 1 to 4; row 4 is degree 2.
                degree = (row - 2)
                quantity = Nothing
                Me.gridLectureStaff.GetText(col, row, quantity)
                'Only write record if anything has been entered
                If quantity IsNot Nothing Then
                    If Val(quantity) <> 0 Then
                        cn.Execute("Insert into tbl_LectureStaff(CollegeEmisNumber,CampusEmisnumber,RemunerationCD,GenderCD,DegreetypeCD,SurveyYear,Quantity)VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & [rem] & "," & gender & "," & degree & "," & gYear & "," & Val(quantity) & ")")
                    End If
                End If
            Next row
        Next col
    End Sub

    'Get information
    Private Sub GetStaffData()
        ' Inverse of SaveStaffData: each record's category and gender pick the row, and its
        ' remuneration, duration and appointment nature pick the column.
        rs = New ADODB.Recordset

        Dim colname As Int16
        Dim rowname As Int16

        ' Loads every record for the current campus and year; cells with no record keep whatever
        ' the grid already holds.
        rs.Open("Select * from tbl_staffcount where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & CInt(gYear), cn)

        'Loop through database values
        Do While Not rs.EOF
            'row
            Select Case rs.Fields("staffcategoryCD").Value
                Case 1
                    If rs.Fields("genderCd").Value = 1 Then rowname = 4
                    If rs.Fields("genderCd").Value = 2 Then rowname = 5
                Case 2
                    If rs.Fields("genderCd").Value = 1 Then rowname = 6
                    If rs.Fields("genderCd").Value = 2 Then rowname = 7
                Case 3
                    If rs.Fields("genderCd").Value = 1 Then rowname = 8
                    If rs.Fields("genderCd").Value = 2 Then rowname = 9
            End Select
            'column
            Select Case rs.Fields("remunerationCD").Value
                ' Remuneration 1 covers columns 4 to 7 and remuneration 2 covers columns 8 to 11.
                ' Within each, full duration takes the first two columns and part duration the
                ' last two, with appointment 1 before 2.
                Case 1 'Governmnet
                    Select Case rs.Fields("DurationCD").Value
                        Case 1 'full
                            Select Case rs.Fields("appointmentnaturecd").Value
                                Case 1
                                    colname = 4
                                Case 2
                                    colname = 5
                            End Select
                        Case 2 'part
                            Select Case rs.Fields("appointmentnaturecd").Value
                                Case 1
                                    colname = 6
                                Case 2
                                    colname = 7
                            End Select
                    End Select
                Case 2 'private
                    Select Case rs.Fields("DurationCD").Value
                        Case 1 'full
                            Select Case rs.Fields("appointmentnaturecd").Value
                                Case 1
                                    colname = 8
                                Case 2
                                    colname = 9
                            End Select
                        Case 2 'part
                            Select Case rs.Fields("appointmentnaturecd").Value
                                Case 1
                                    colname = 10
                                Case 2
                                    colname = 11
                            End Select
                    End Select

            End Select

            Me.gridPage4_2.SetText(colname, rowname, rs.Fields("quantity").Value)

            ' Without this step EOF is never reached and the loop does not end.
            rs.MoveNext()
        Loop

        rs.Close()
    End Sub

    ''' <summary>
    ''' Inverse of SaveDegreeData: remuneration and gender give the column, and the degree type code
    ''' plus 2 gives the row, so code 1 goes back to row 3.
    ''' </summary>
    Private Sub GetDegreeData()
        rs = New ADODB.Recordset

        Dim colname As Int16
        Dim rowname As Int16

        rs.Open("Select * from tbl_lecturestaff where collegeemisnumber = " & gCollegeEMIS & " and campusemisnumber = " & gCampusEMIS & " and surveyyear = " & CInt(gYear), cn)

        'Loop through database values
        Do While Not rs.EOF
            'column
            Select Case rs.Fields("remunerationCD").Value
                Case 1
                    If rs.Fields("genderCd").Value = 1 Then colname = 3
                    If rs.Fields("genderCd").Value = 2 Then colname = 4
                Case 2
                    If rs.Fields("genderCd").Value = 1 Then colname = 5
                    If rs.Fields("genderCd").Value = 2 Then colname = 6
            End Select
            'row
            rowname = Val(rs.Fields("degreetypecd").Value) + 2

            ' Writes the stored quantity into the cell found from that record's codes.
            Me.gridLectureStaff.SetText(colname, rowname, rs.Fields("quantity").Value)

            rs.MoveNext()
        Loop

        rs.Close()
    End Sub

    Private Sub cmdStaff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStaff.Click
        ' Hide rather than Close, so FormClosing is not raised and this form stays loaded with its
        ' current values.
        frmSelectEducator.Show()
        Me.Hide()
    End Sub

    '################################################# PRINT ########################################################

    Public Sub PrintAll()
        'print
        Me.PrintDocument1.Print()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Both grids are stacked into one bitmap with 30 pixels between them.
        Dim Image As Bitmap = Me.printControls(New Windows.Forms.Control() {Me.gridPage4_2, Me.gridLectureStaff}, 30)

        ' header for the printout
        Dim eminumber As String = "Campus EMIS NUMBER: " & gCampusEMIS & " "
        Dim title As String = "Staff Count Information"

        Dim stringFont As New Font("Arial", 8)
        Dim stringBrushBlack As New SolidBrush(Color.Black)
        Dim x As Single = 20
        Dim y As Single = 20
        Dim width As Single = 350
        Dim height As Single = 30
        Dim drawRect As New RectangleF(x, y, width, height)
        Dim y1 As Single = 40
        Dim drawRect1 As New RectangleF(x, y1, width, height)
        Dim WhitePen As New Pen(Color.White)

        ' The header lines sit at y = 20 and y = 40 in a 350 by 30 area outlined in white.
        e.Graphics.DrawRectangle(WhitePen, x, y, width, height)
        e.Graphics.DrawString(eminumber, stringFont, stringBrushBlack, drawRect)
        e.Graphics.DrawString(title, stringFont, stringBrushBlack, drawRect1)
        ' Placed at y = 90, below both header lines, at the bitmap's own pixel size with no
        ' scaling.
        e.Graphics.DrawImage(Image, 20, 90, Image.Width, Image.Height)
    End Sub

    ''' <summary>
    ''' Paints each control into its own bitmap with a black one-pixel border, then stacks them
    ''' left-aligned from the top. The result is as wide as the widest control and as tall as the
    ''' sum of the heights plus heightSpace after each control. For example, grids 200 and 150
    ''' pixels high with a gap of 30 give a height of 410.
    ''' </summary>
    Private Function printControls(ByVal controls() As System.Windows.Forms.Control, ByVal heightSpace As Integer) As System.Drawing.Bitmap
        Dim destX As Integer = 0
        Dim destY As Integer = 0
        Dim sourceX As Integer = 0
        Dim maxWidth As Integer = 0
        Dim totalHeight As Integer = 0
        Dim i As Integer
        Dim images(controls.Length - 1) As Bitmap
        ' For each control, we will create a bitmap of it
        ' and then draw that bitmap into the result bitmap
        For i = 0 To controls.Length - 1
            Dim ctrl As System.Windows.Forms.Control = controls(i)
            ' Make the bitmap for the individual control, and have
            ' the control paint itself into the bitmap.
            Dim bmp As New Bitmap(ctrl.Width, ctrl.Height)
            ' DrawToBitmap captures the control as it is currently drawn, including the cell
            ' contents.
            ctrl.DrawToBitmap(bmp, New System.Drawing.Rectangle(0, 0, ctrl.Width, ctrl.Height))
            ' Draw a border around the control bitmap so
            ' we can see in the result bitmap where the edges are.
            Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)
            g.DrawRectangle(Pens.Black, 0, 0, bmp.Width - 1, bmp.Height - 1)
            ' Remember the individual bitmap for later in images().
            images(i) = bmp
            ' Clean up g.
            g.Dispose()
            ' resultBmp will be as wide as the widest bitmap.
            ' (Rows of differening widths will be left justified.)
            ' And it will be as deep as the sum of all
            ' the individual bitmap heights.
            maxWidth = Math.Max(maxWidth, bmp.Width)
            totalHeight += bmp.Height + heightSpace
        Next i
        ' Create the result image.
        Dim resultBmp As New Bitmap(maxWidth, totalHeight)
        Dim resultGr As Graphics = Graphics.FromImage(resultBmp)
        For Each bmp As Bitmap In images
            resultGr.DrawImage(bmp, New System.Drawing.Point(destX, destY))
            destY += bmp.Height + heightSpace
        Next bmp
        ' Pixel (2,2) lies just inside the first control's border, so every pixel of that colour
        ' becomes transparent, along with lime.
        Dim transparent As Color = resultBmp.GetPixel(2, 2)
        resultBmp.MakeTransparent(transparent)
        Dim limeGreen As Color = Color.Lime
        resultBmp.MakeTransparent(limeGreen)
        ' The Graphics is released before the bitmap is returned; the caller receives the bitmap
        ' itself.
        resultGr.Dispose()
        Return resultBmp
    End Function

    Private Sub gridLectureStaff_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridLectureStaff.KeyDownEvent
        ' Marks unsaved changes in the same way as the staff grid.
        Me.cmdSave.BackColor = System.Drawing.Color.Yellow
    End Sub

    Private Sub frmPage4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' True except while a navigation handler is switching forms, so closing this form any
        ' other way ends the application.
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub
End Class
