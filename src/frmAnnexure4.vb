''' <summary>
''' Shows and edits one campus's student counts by nationality for the year in a spreadsheet grid,
''' stored in tbl_AnnexureA. Grid rows 6 to 37 hold two country-name and count pairs, in columns 1
''' and 2 and in columns 4 and 5. GetPage fills the counts on load by matching each stored
''' nationality's country name to the grid text. SaveAnnexure writes them back by deleting this
''' page's nationality range and inserting one row per matched name. Checktotals writes the campus
''' total into row 38, column 5 and colours it red or lime against global totals, while any edit
''' turns cmdSave yellow until a save.
''' </summary>
Public Class frmAnnexure4
    ''' <summary>
    ''' Holds the result of GetTotal from load; nothing else in this form reads it.
    ''' </summary>
    Public txtTotal As Integer

    Sub frmAnnexure4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection may have been closed by the page shown before this one.
        OpenCon()

        Dim j As Short

        ' Puts the cursor in column 2 of row 6, the first count cell that GetPage and SaveAnnexure
        ' use.
        gridQual.SetActiveCell(2, 6)

        ' SetText takes column then row, so the EMIS line goes in column 1 and the title in column
        ' 2 of row 1; rows 1 and 2 are hidden below and shown only while PrintAll prints.
        gridQual.SetText(1, 1, "EMIS NUMBER: " & gCampusEMIS)
        gridQual.SetText(1, 2, "Annexure A")

        For j = 1 To 2
            gridQual.Row = j
            gridQual.RowHidden = True
        Next j
        gridQual.Height = 615

        ' GetPage must run before Checktotals, which overwrites the row 38 total that GetPage
        ' writes with one where DBNull becomes 0.
        Call GetPage()

        txtTotal = GetTotal() 'Get Total
        Call Checktotals()


    End Sub

    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click

        ' closingFlag is cleared so that Me.Close below does not make FormClosing exit the
        ' application, then set back so that a close from anywhere else still does; the other
        ' navigation handlers do the same.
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
            frmSelectEducator.Show()
            Me.Close()
        End If
        closingFlag = True

    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click

        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            Me.Close()
            frmAnnexure3.Show()
        End If
        closingFlag = True

    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click

        Call Printpage()

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Call SaveAnnexure()
        ' Recomputes the row 38 total from the rows just saved, so its colour reflects the stored
        ' data rather than the grid text.
        Call Checktotals()

    End Sub

    Private Sub gridQual_Advance(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_AdvanceEvent) Handles gridQual.Advance
        With cmdSave
            ' A yellow save button is this form's mark of unsaved edits; SaveAnnexure resets it to
            ' the control colour.
            .BackColor = Color.Yellow
        End With

    End Sub


    Sub Printpage()

        Try
            ' Any exception from printing is caught and dropped, so a print failure shows no
            ' message.
            Call PrintAll()
        Catch ex As Exception
        End Try

    End Sub


    Public Sub SaveAnnexure()
        
        Dim rs, rs1 As Object
        rs = New ADODB.Recordset
        rs1 = New ADODB.Recordset
        Dim natID As Object
        Dim CountryOfOrigin As Object
        Dim natValue As Object
        Dim i As Object
        ' Only nationality IDs 121 to 184 of this year belong to this page, so rows for other
        ' nationalities and years survive. 184 - 121 + 1 = 64, which is 32 grid rows times two
        ' country columns.
        cn.Execute("DELETE * FROM tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISNumber = " & gCampusEMIS & " and Nationality between 121 and 184 and gYear = " & gYear)
        ' A grid name with no match in lst_Nationality inserts nothing, and a name shared by
        ' several IDs inserts one row per ID with the same count.
        For i = 6 To 37 Step 1
            natValue = Nothing
            Call gridQual.GetText(2, i, natValue)
            CountryOfOrigin = Nothing
            Call gridQual.GetText(1, i, CountryOfOrigin)
            ' Only the nationality whose name equals the grid text matches. Single quotes are
            ' doubled to keep the SQL literal intact.
            rs.Open("select id from lst_Nationality where Country = '" & Replace(CStr(CountryOfOrigin), "'", "''") & "'", cn)
            Do While rs.EOF = False
                natID = rs.Fields("ID").Value
                If (natID IsNot Nothing) And (natValue IsNot Nothing) Then
                    Call InsertAnnexureRow(natID, natValue)
                End If
                rs.MoveNext()
            Loop
            'Code For South Africans
            natValue = Nothing
            Call gridQual.GetText(5, i, natValue)
            CountryOfOrigin = Nothing
            Call gridQual.GetText(4, i, CountryOfOrigin)
            rs1.Open("select id from lst_Nationality where Country = '" & Replace(CStr(CountryOfOrigin), "'", "''") & "'", cn)
            Do While rs1.EOF = False
                natID = rs1.Fields("ID").Value
                If (natID IsNot Nothing) And (natValue IsNot Nothing) Then
                    Call InsertAnnexureRow(natID, natValue)
                End If
                rs1.MoveNext()
            Loop
            ' Both recordsets are closed on every row so they can be reopened with the next row's
            ' names.
            rs.Close()
            rs1.Close()
        Next

        cmdSave.BackColor = System.Drawing.SystemColors.Control
    End Sub

    Private Sub InsertAnnexureRow(ByVal natID As Object, ByVal natValue As Object)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        ' Only the student count is a parameter, through Val so that text is a number. The EMIS
        ' numbers, nationality and year are joined into the SQL text.
        cmd.CommandText = "Insert into tbl_AnnexureA(CollegeEMISNumber,CampusEMISNumber,Nationality,gYear,NumberOfStudents) VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & natID & "," & gYear & ",?)"
        ' Val reads the leading number of the cell text, so "12 " gives 12 and "abc" gives 0.
        cmd.Parameters.Append(cmd.CreateParameter("NumberOfStudents", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , Val(natValue)))
        cmd.Execute()
    End Sub

    Public Sub GetPage()

        Dim r, rs3, Nationality As Object
        r = New ADODB.Recordset
        rs3 = New ADODB.Recordset
        Dim rst2 As New ADODB.Recordset
        Dim i As Object
        Dim country As Object
        Dim CountryOfList As Object
        Dim total As Object
        Dim NumberOfStudents As Object

        ' Jet names an unaliased SUM column Expr1000, hence the field name; the sum covers every
        ' nationality for the campus and year, not just 121 to 184.
        rst2.Open("SELECT SUM(NumberOfStudents) FROM tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS & " and gYear = " & gYear, cn)
        total = rst2.Fields("Expr1000").Value
        frmProgressBar.Show()
        With frmProgressBar.ProgressBar1
            .Minimum = 0
            ' The bar steps once per cell filled, so 64 matches 32 rows times two count columns;
            ' it is forced to 64 at the end however many cells matched.
            .Maximum = 64
        End With

        For i = 6 To 37 Step 1

            ' All of the campus's rows for the year are read again for every grid row. Each row's
            ' country name is looked up by ID and must equal the grid text exactly, as when saving.
            r.Open("Select Nationality, NumberOfStudents from tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS & " and gYear = " & gYear, cn)

            CountryOfList = Nothing
            Call gridQual.GetText(1, i, CountryOfList)

            ' A later stored row whose country equals the same grid text overwrites an earlier
            ' count, so the cell ends with the last match read.
            Do While r.EOF = False

                Nationality = r.Fields("Nationality").Value
                NumberOfStudents = r.Fields("NumberOfStudents").Value

                rs3.Open("select Country from lst_Nationality where ID = " & Nationality, cn)

                Do While rs3.EOF = False

                    country = rs3.Fields("Country").Value

                    If country IsNot Nothing Then

                        If country = CountryOfList Then
                            gridQual.SetText(2, i, NumberOfStudents)
                            frmProgressBar.ProgressBar1.Value += 1

                        End If
                    End If
                    rs3.MoveNext()
                Loop
                rs3.Close()
                r.MoveNext()
            Loop

            'Code for Sa
            r.Close()
            ' Reopened because the first pass read r to EOF; this pass fills column 5 from the
            ' names in column 4.
            r.Open("Select Nationality, NumberOfStudents from tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS & " and gYear = " & gYear, cn)

            CountryOfList = Nothing
            Call gridQual.GetText(4, i, CountryOfList)

            Do While r.EOF = False

                Nationality = r.Fields("Nationality").Value
                NumberOfStudents = r.Fields("NumberOfStudents").Value

                rs3.Open("select Country from lst_Nationality where ID = " & Nationality, cn)

                Do While rs3.EOF = False

                    country = rs3.Fields("Country").Value

                    If country IsNot Nothing Then

                        If country = CountryOfList Then
                            gridQual.SetText(5, i, NumberOfStudents)
                            frmProgressBar.ProgressBar1.Value += 1

                        End If
                    End If

                    rs3.MoveNext()
                Loop
                rs3.Close()
                r.MoveNext()
            Loop
            r.Close()
        Next i

        ' The total can be DBNull here; Checktotals replaces it with 0 in that case.
        gridQual.SetText(5, 38, total)
        frmProgressBar.ProgressBar1.Value = 64
        frmProgressBar.Close()
        rst2.Close()


    End Sub

    Private Sub Checktotals()

        Dim rs As New ADODB.Recordset
        Dim total As Object
        Dim southAfricans As Object
        ' Runs before the comparison below that reads gTotalForeignNationals and
        ' gTotalSouthAfricans.
        Call GetNationalSum()

        rs.Open("SELECT SUM(NumberOfStudents) FROM tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS & " and gYear = " & gYear, cn)

        total = Nothing
        total = rs.Fields("Expr1000").Value

        ' With no stored rows for the campus and year, SUM gives DBNull, which is shown as 0.
        If IsDBNull(total) Then
            total = 0
        End If
        gridQual.SetText(5, 38, total)
        rs.Close()
        ' The count in row 32, column 5 is the one compared against gTotalSouthAfricans.
        Call gridQual.GetText(5, 32, southAfricans)

        ' Red when either check fails: with 40 foreign nationals and 60 South Africans, a stored
        ' total of 100 and a row 32 count of 60 give lime, while a total of 95 or a row 32 count
        ' of 58 gives red.
        If (gTotalForeignNationals + gTotalSouthAfricans) <> Val(total) Or gTotalSouthAfricans <> Val(southAfricans) Then
            gridQual.Row = 38
            gridQual.Col = 5
            gridQual.BackColor = Color.Red
        Else
            gridQual.Row = 38
            gridQual.Col = 5
            gridQual.BackColor = Color.Lime
        End If


    End Sub

   
    ''' <summary>
    ''' Key presses mark unsaved edits the same way as gridQual_Advance.
    ''' </summary>
    Private Sub gridQual_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridQual.KeyDownEvent
        With cmdSave
            .BackColor = Color.Yellow
        End With
    End Sub

    Sub PrintAll()

        Dim i As Short
        Dim j As Short

        ' Rows 1 and 2 carry the EMIS number and title, which are hidden on screen, so they are
        ' shown only for PrintSheet and hidden again afterwards.
        For j = 1 To 2

            gridQual.Row = j
            gridQual.RowHidden = False

        Next j

        Call gridQual.PrintSheet(True)

        For i = 1 To 2
            gridQual.Row = i
            gridQual.RowHidden = True
        Next i
    End Sub

    Private Sub frmAnnexure4_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' A close while closingFlag is True, such as from the title bar, ends the whole
        ' application; the navigation handlers clear the flag first so that the next form stays
        ' open.
        If closingFlag = True Then Application.Exit()

    End Sub

End Class
