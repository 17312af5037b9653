Public Class frmAnnexure4
    Public txtTotal As Integer

    ''' <summary>
    ''' Header rows 1 and 2 (EMIS number and title) are hidden on screen. PrintAll shows them only
    ''' while printing.
    ''' </summary>
    Sub frmAnnexure4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection may have been closed by the page shown before this one.
        OpenCon()

        Dim j As Short

        ' Column 2, row 6 is the first count cell: data rows run 6 to 37.
        gridQual.SetActiveCell(2, 6)

        gridQual.SetText(1, 1, "EMIS NUMBER: " & gCampusEMIS)
        gridQual.SetText(1, 2, "Annexure A")

        For j = 1 To 2
            gridQual.Row = j
            gridQual.RowHidden = True
        Next j
        gridQual.Height = 615

        Call GetPage()

        txtTotal = GetTotal() 'Get Total
        Call Checktotals()


    End Sub

    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click

        ' closingFlag is False while this form closes itself, so FormClosing does not end the
        ' application. Reset to True afterwards so closing the window exits.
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
            ' This form closes before the previous page shows, while closingFlag is still False.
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
        ' Rechecked after saving so the total's colour reflects the stored rows.
        Call Checktotals()

    End Sub

    Private Sub gridQual_Advance(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_AdvanceEvent) Handles gridQual.Advance
        ' Yellow marks unsaved edits. SaveAnnexure sets the button back to the Control colour.
        With cmdSave
            .BackColor = Color.Yellow
        End With

    End Sub


    Sub Printpage()

        Try
            Call PrintAll()
        Catch ex As Exception
        End Try

    End Sub


    Public Sub SaveAnnexure()
        
        Dim rst, rst1 As Object
        rst = New ADODB.Recordset
        rst1 = New ADODB.Recordset
        Dim strNatPrevYear As Object
        Dim strValue As Object
        Dim nat As Object
        Dim i As Object
        ' Only nationality IDs 121 to 184 of this year belong to this page, so rows for other
        ' nationalities and years survive. 184 - 121 + 1 = 64, which is 32 grid rows times two
        ' country columns.
        cn.Execute("DELETE * FROM tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISNumber = " & gCampusEMIS & " and Nationality between 121 and 184 and gYear = " & gYear)
        ' Columns 1/2 and 4/5 each hold a country name and its count.
        For i = 6 To 37 Step 1
            nat = Nothing
            Call gridQual.GetText(2, i, nat)
            strValue = Nothing
            Call gridQual.GetText(1, i, strValue)
            ' Only the nationality whose name equals the grid text matches. Single quotes are
            ' doubled to keep the SQL literal intact.
            rst.Open("select id from lst_Nationality where Country = '" & Replace(CStr(strValue), "'", "''") & "'", cn)
            Do While rst.EOF = False
                strNatPrevYear = rst.Fields("ID").Value
                If (strNatPrevYear IsNot Nothing) And (nat IsNot Nothing) Then
                    Call InsertAnnexureRow(strNatPrevYear, nat)
                End If
                rst.MoveNext()
            Loop
            'Code For South Africans
            nat = Nothing
            Call gridQual.GetText(5, i, nat)
            strValue = Nothing
            Call gridQual.GetText(4, i, strValue)
            rst1.Open("select id from lst_Nationality where Country = '" & Replace(CStr(strValue), "'", "''") & "'", cn)
            Do While rst1.EOF = False
                strNatPrevYear = rst1.Fields("ID").Value
                If (strNatPrevYear IsNot Nothing) And (nat IsNot Nothing) Then
                    Call InsertAnnexureRow(strNatPrevYear, nat)
                End If
                rst1.MoveNext()
            Loop
            ' Both recordsets are closed every row so they can be reopened for the next row.
            rst.Close()
            rst1.Close()
        Next

        cmdSave.BackColor = System.Drawing.SystemColors.Control
    End Sub

    Private Sub InsertAnnexureRow(ByVal nationality As Object, ByVal students As Object)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        ' Only the student count is a parameter, through Val so that text is a number. The EMIS
        ' numbers, nationality and year are joined into the SQL text.
        cmd.CommandText = "Insert into tbl_AnnexureA(CollegeEMISNumber,CampusEMISNumber,Nationality,gYear,NumberOfStudents) VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & nationality & "," & gYear & ",?)"
        cmd.Parameters.Append(cmd.CreateParameter("NumberOfStudents", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , Val(students)))
        cmd.Execute()
    End Sub

    Public Sub GetPage()

        Dim rst, rst1, countryNat As Object
        rst = New ADODB.Recordset
        rst1 = New ADODB.Recordset
        Dim rst2 As New ADODB.Recordset
        Dim i As Object
        Dim country As Object
        Dim nat As Object
        Dim total As Object
        Dim strNatPrevYear As Object

        rst2.Open("SELECT SUM(NumberOfStudents) FROM tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS & " and gYear = " & gYear, cn)
        ' The unaliased SUM column is read by the name Jet gives it, Expr1000. Adding an alias in
        ' the query changes that name.
        total = rst2.Fields("Expr1000").Value
        frmProgressBar.Show()
        With frmProgressBar.ProgressBar1
            .Minimum = 0
            .Maximum = 64
        End With

        For i = 6 To 37 Step 1

            ' All of the campus's rows for the year are read again for every grid row. Each row's
            ' country name is looked up by ID and must equal the grid text exactly, as when saving.
            rst.Open("Select Nationality, NumberOfStudents from tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS & " and gYear = " & gYear, cn)

            nat = Nothing
            Call gridQual.GetText(1, i, nat)

            Do While rst.EOF = False

                countryNat = rst.Fields("Nationality").Value
                strNatPrevYear = rst.Fields("NumberOfStudents").Value

                rst1.Open("select Country from lst_Nationality where ID = " & countryNat, cn)

                Do While rst1.EOF = False

                    country = rst1.Fields("Country").Value

                    If country IsNot Nothing Then

                        If country = nat Then
                            gridQual.SetText(2, i, strNatPrevYear)
                            frmProgressBar.ProgressBar1.Value += 1

                        End If
                    End If
                    rst1.MoveNext()
                Loop
                rst1.Close()
                rst.MoveNext()
            Loop

            'Code for Sa
            rst.Close()
            rst.Open("Select Nationality, NumberOfStudents from tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS & " and gYear = " & gYear, cn)

            nat = Nothing
            Call gridQual.GetText(4, i, nat)

            Do While rst.EOF = False

                countryNat = rst.Fields("Nationality").Value
                strNatPrevYear = rst.Fields("NumberOfStudents").Value

                rst1.Open("select Country from lst_Nationality where ID = " & countryNat, cn)

                Do While rst1.EOF = False

                    country = rst1.Fields("Country").Value

                    If country IsNot Nothing Then

                        If country = nat Then
                            gridQual.SetText(5, i, strNatPrevYear)
                            frmProgressBar.ProgressBar1.Value += 1

                        End If
                    End If

                    rst1.MoveNext()
                Loop
                rst1.Close()
                rst.MoveNext()
            Loop
            rst.Close()
        Next i

        gridQual.SetText(5, 38, total)
        ' Cells with no stored count never advance the bar, so it is set to full here.
        frmProgressBar.ProgressBar1.Value = 64
        frmProgressBar.Close()
        rst2.Close()


    End Sub

    Private Sub Checktotals()

        Dim rst As New ADODB.Recordset
        Dim SouthTotal As Object
        Dim number As Object
        Call GetNationalSum()

        rst.Open("SELECT SUM(NumberOfStudents) FROM tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS & " and gYear = " & gYear, cn)

        SouthTotal = Nothing
        SouthTotal = rst.Fields("Expr1000").Value

        ' SUM returns DBNull when the campus has no rows, and it is shown as 0.
        If IsDBNull(SouthTotal) Then
            SouthTotal = 0
        End If
        gridQual.SetText(5, 38, SouthTotal)
        rst.Close()
        Call gridQual.GetText(5, 32, number)

        ' Red, and so an audit query, when the two global totals do not add up to the table sum,
        ' or when the count in cell (5, 32) differs from gTotalSouthAfricans.
        If (gTotalForeignNationals + gTotalSouthAfricans) <> Val(SouthTotal) Or gTotalSouthAfricans <> Val(number) Then
            gridQual.Row = 38
            gridQual.Col = 5
            gridQual.BackColor = Color.Red
        Else
            gridQual.Row = 38
            gridQual.Col = 5
            gridQual.BackColor = Color.Lime
        End If


    End Sub

   
    Private Sub gridQual_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridQual.KeyDownEvent
        With cmdSave
            .BackColor = Color.Yellow
        End With
    End Sub

    Sub PrintAll()

        Dim i As Short
        Dim j As Short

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

        If closingFlag = True Then Application.Exit()

    End Sub

End Class
