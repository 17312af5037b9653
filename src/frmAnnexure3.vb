' Loads, saves and prints a grid of student counts by country of origin for one college campus and
' year, kept in tbl_AnnexureA. On load the form opens the connection, sets and hides the two
' heading rows, then GetPage fills the count cells by matching stored Nationality IDs to the
' country names already in the grid. Editing a cell turns the save button yellow, and SaveAnnexure
' rewrites the campus block and restores the button colour. The navigation buttons clear
' closingFlag around Me.Close so FormClosing does not end the application, then set it back to
' True.
Imports ADODB

Public Class frmAnnexure3

    Public Sub frmAnnexure3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection may have been closed by the page shown before this one.
        OpenCon()
        ' Column 2, row 6 is the first count cell; data rows run from 6 to 35 in both SaveAnnexure
        ' and GetPage.
        gridQual.SetActiveCell(2, 6)

        gridQual.SetText(1, 1, "EMIS NUMBER: " & gCampusEMIS)
        gridQual.SetText(1, 2, "Annexure A")

        'Start off by hiding all the rows that are not needed
        For i As Int16 = 1 To 2
            ' Rows 1 and 2 hold the EMIS number and title set above; PrintAll shows them only
            ' while printing.
            gridQual.Row = i
            gridQual.RowHidden = True
        Next
        gridQual.Height = 583

        GetPage()

    End Sub

#Region " Button to check each Control (Programs) on the form "

    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        ' With closingFlag False, the Me.Close below raises FormClosing without calling
        ' Application.Exit; navigation happens only when CheckSaveButton returns True.
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            'End of check for Savebutton
            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        closingFlag = False
        ' Same guard as cmdMenu_Click, moving forward to frmAnnexure4.
        If CheckSaveButton(cmdSave, Me) = True Then
            frmAnnexure4.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        ' Same guard, moving back to frmAnnexure2.
        If CheckSaveButton(cmdSave, Me) = True Then
            frmAnnexure2.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Printpage()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveAnnexure()
    End Sub

#End Region

    Private Sub gridQual_Advance(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_AdvanceEvent) Handles gridQual.Advance
        ' A yellow save button marks unsaved edits; SaveAnnexure sets it back to the system
        ' colour.
        cmdSave.BackColor = Color.Yellow
    End Sub

    Public Sub Printpage()
        ' Any exception from PrintAll is swallowed, so a failed print shows no message; if
        ' PrintSheet throws, rows 1 and 2 stay visible because the hiding loop is skipped.
        Try
            PrintAll()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub SaveAnnexure()

        Dim rs As Object = New ADODB.Recordset
        Dim rs1 As Object = New ADODB.Recordset
        Dim natID
        Dim CountryOfOrigin
        Dim natValue

        ' Existing rows for this college, campus and year with Nationality IDs 61 to 120 are
        ' removed first, so the loop below rewrites the whole block from the grid.
        cn.Execute("DELETE * FROM tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISNumber = " & gCampusEMIS _
             & " and Nationality between 61 and 120 and gYear = " & gYear)

        ' Each row holds two name and count pairs, columns 1 and 2 then columns 4 and 5, so 30
        ' rows give up to 60 countries.
        For i As Object = 6 To 35

            natValue = Nothing
            gridQual.GetText(2, i, natValue)

            CountryOfOrigin = Nothing
            gridQual.GetText(1, i, CountryOfOrigin)

            ' The grid name must equal the country's name. Quotes are doubled so names with
            ' apostrophes still parse.
            rs.Open("select id from lst_Nationality where Country = '" & Replace(CStr(CountryOfOrigin), "'", "''") & "'", cn)

            ' Every lst_Nationality record with exactly this name produces an insert, so a name
            ' listed twice writes two rows.
            While Not rs.EOF

                natID = Nothing
                natID = rs.Fields("ID").Value

                ' natValue is reset to Nothing before each read, so a row is written only when both
                ' the lookup and the grid cell gave a value.
                If (natID IsNot Nothing And natValue IsNot Nothing) Then
                    InsertAnnexureRow(natID, natValue)
                End If

                rs.MoveNext()
            End While

            ' rs is reused for every grid row and must be closed before the next Open.
            rs.Close()

            natValue = Nothing
            ' Second pair on the same row: the count is read from column 5 and the name from
            ' column 4.
            gridQual.GetText(5, i, natValue)

            CountryOfOrigin = Nothing
            gridQual.GetText(4, i, CountryOfOrigin)

            rs1.Open("select id from lst_Nationality where Country = '" & Replace(CStr(CountryOfOrigin), "'", "''") & "'", cn)

            While Not rs1.EOF

                natID = Nothing
                natID = rs1.Fields("ID").Value

                If (natID IsNot Nothing And natValue IsNot Nothing) Then
                    InsertAnnexureRow(natID, natValue)
                End If

                rs1.MoveNext()
            End While

            rs1.Close()

        Next

        ' Restoring the default colour marks the page as saved.
        cmdSave.BackColor = System.Drawing.SystemColors.Control

    End Sub

    Private Sub InsertAnnexureRow(ByVal natID As Object, ByVal natValue As Object)
        Dim cmd As New ADODB.Command
        Dim affected As Object = Nothing
        ' The value order must match the column list in the insert below. Val makes the count a
        ' number.
        Dim values As Object = New Object() {gCollegeEMIS, gCampusEMIS, natID, gYear, Val(natValue)}
        cmd.ActiveConnection = cn
        cmd.CommandText = "Insert into tbl_AnnexureA(CollegeEMISNumber,CampusEMISNumber,Nationality,gYear,NumberOfStudents) VALUES(?,?,?,?,?)"
        ' The values array fills the ? placeholders in order; affected receives the record count
        ' but is not read.
        cmd.Execute(affected, values)
    End Sub

    ''' <summary>
    ''' For each grid row and each pair, reads every stored count for this campus and year, looks up
    ''' each Nationality ID's country name, and writes the count where that name equals the grid's
    ''' name in column 1 or 4.
    ''' </summary>
    Public Sub GetPage()
        Dim CountryOfList, Nationality
        Dim NumberOfStudents
        Dim Country

        Dim r As Object = New ADODB.Recordset
        Dim rs3 As Object = New ADODB.Recordset

        frmProgressBar.Show()
        frmProgressBar.ProgressBar1.Minimum = 0
        ' Maximum 60 matches 30 rows times two pairs; each matched count adds one step.
        frmProgressBar.ProgressBar1.Maximum = 60

        For i1 As Object = 6 To 35
            ' The query has no Nationality range, so any stored ID whose country name equals a
            ' grid name fills that cell.
            r.Open("Select Nationality, NumberOfStudents from tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS & " and gYear = " & gYear, cn)

            CountryOfList = Nothing
            gridQual.GetText(1, i1, CountryOfList)

            While Not r.EOF
                Nationality = Nothing
                Nationality = r.Fields("Nationality").Value
                NumberOfStudents = Nothing
                NumberOfStudents = r.Fields("NumberOfStudents").Value

                rs3.Open("select Country from lst_Nationality where ID = " & Nationality, cn)
                While Not rs3.EOF
                    Country = Nothing
                    Country = rs3.Fields("Country").Value
                    If Country IsNot Nothing Then
                        ' If several stored records match one name, the last one read stays in the
                        ' cell because SetText overwrites.
                        If Country = CountryOfList Then
                            gridQual.SetText(2, i1, NumberOfStudents)
                            frmProgressBar.ProgressBar1.Value += 1
                        End If
                    End If
                    rs3.MoveNext()
                End While
                rs3.Close()
                r.MoveNext()
            End While
            r.Close()

            ' The recordset was read to EOF and closed above, so it is opened again for the second
            ' pair.
            r.Open("Select Nationality, NumberOfStudents from tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS & " and gYear = " & gYear, cn)

            CountryOfList = Nothing
            gridQual.GetText(4, i1, CountryOfList)


            While Not r.EOF
                Nationality = Nothing
                Nationality = r.Fields("Nationality").Value
                NumberOfStudents = Nothing
                NumberOfStudents = r.Fields("NumberOfStudents").Value


                rs3.Open("select Country from lst_Nationality where ID = " & Nationality, cn)
                While Not rs3.EOF
                    Country = Nothing
                    Country = rs3.Fields("Country").Value
                    If Country IsNot Nothing Then
                        If Country = CountryOfList Then
                            gridQual.SetText(5, i1, NumberOfStudents)
                            frmProgressBar.ProgressBar1.Value += 1
                        End If
                    End If
                    rs3.MoveNext()
                End While
                rs3.Close()
                r.MoveNext()
            End While
            r.Close()

        Next

        ' Forces the bar full before closing, since fewer than 60 cells may have matched.
        frmProgressBar.ProgressBar1.Value = 60
        frmProgressBar.Close()
    End Sub

    Private Sub gridQual_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridQual.KeyDownEvent
        cmdSave.BackColor = Color.Yellow
    End Sub

    Public Sub PrintAll()
        ' Rows 1 and 2 are shown only for the print so the sheet carries the EMIS number and
        ' title, then hidden again.
        For i As Int16 = 1 To 2
            gridQual.Row = i
            gridQual.RowHidden = False
        Next
        gridQual.PrintSheet(True)

        For i As Int16 = 1 To 2
            gridQual.Row = i
            gridQual.RowHidden = True
        Next
    End Sub

    Private Sub frmAnnexure3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' closingFlag is True unless a navigation button is closing the form, so closing the
        ' window any other way exits the application.
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub

End Class
