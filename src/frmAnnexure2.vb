' Shows and edits per-nationality student counts for the current campus and year in a spreadsheet
' grid, where each row from 6 to 35 holds two country/count pairs, in columns 1/2 and 4/5. Loading
' opens the connection, hides header rows 1 and 2 and fills the counts through GetPage, which
' matches each stored nationality's country name to the grid's country text. A key press in the
' grid turns Save yellow, and a finished save turns it back. Navigation buttons clear closingFlag
' around Me.Close so that only closing the window directly ends the application.
Imports ADODB

Public Class frmAnnexure2
    Sub frmAnnexure2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection may have been closed by the page shown before this one.
        OpenCon()
        ' Column 2, row 6 is the first count cell.
        gridQual.SetActiveCell(2, 6)
        ' Rows 1 and 2 hold the EMIS number and title. They stay hidden on screen and are shown
        ' only while PrintAll prints.
        gridQual.SetText(1, 1, "EMIS NUMBER: " & gCampusEMIS)
        gridQual.SetText(1, 2, "Annexure A")
        For irow As Int16 = 1 To 2
            gridQual.Row = irow
            gridQual.RowHidden = True
        Next
        gridQual.Height = 552
        GetPage()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The delete and the inserts are kept or undone together.
        cn.BeginTrans()
        Try
            SaveAnnexure()
            ' Commit is reached only if every insert succeeded. Throw passes the error on after
            ' the rollback, and Save stays yellow because SaveAnnexure resets the colour only as
            ' its last step.
            cn.CommitTrans()
        Catch
            cn.RollbackTrans()
            Throw
        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' Me.Close raises FormClosing, which calls Application.Exit while the flag is True.
        ' Clearing the flag here lets the next form stay open. It is set back afterwards, even
        ' when CheckSaveButton keeps this form open.
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmAnnexure3.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmPage13.Show()
            Me.Close()
        End If

        closingFlag = True
    End Sub

    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        closingFlag = False
        If CheckSaveButton(cmdSave, Me) = True Then
            frmMainMenu.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Printpage()
    End Sub
    ''' <summary>
    ''' Print errors are shown in a message box and are not passed on.
    ''' </summary>
    Sub Printpage()
        Try
            PrintAll()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces this campus's nationalities 1 to 60 for the year: they are deleted first, then each
    ''' filled count is inserted again.
    ''' </summary>
    Sub SaveAnnexure()
        Dim rs As Object = New Recordset, rs1 As Object = New Recordset
        Dim natID, natValue As Object
        ' Stored rows whose Nationality falls outside 1 to 60 are left in place.
        cn.Execute("DELETE * FROM tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISNumber = " & gCampusEMIS & " and Nationality between 1 and 60 and gYear = " & gYear)
        ' Thirty rows with two pairs each gives up to 60 entries. For example, row 6 reads the
        ' country from column 1 and the count from column 2, and then from columns 4 and 5.
        For i As Object = 6 To 35
            natValue = Nothing
            gridQual.GetText(2, i, natValue)

            Dim CountryOfOrigin As Object = Nothing
            gridQual.GetText(1, i, CountryOfOrigin)

            ' Quotes are doubled so a country name with an apostrophe stays one SQL literal. Only
            ' the nationality of exactly that name matches.
            rs.Open("select id from lst_Nationality where Country = '" & Replace(CStr(CountryOfOrigin), "'", "''") & "'", cn)
            While Not rs.EOF
                natID = Nothing
                natID = rs.Fields("ID").Value
                ' A blank count cell leaves natValue as Nothing, so nothing is inserted for it. If
                ' several lst_Nationality rows share the name, each one gets its own row with the
                ' same count.
                If natID IsNot Nothing And natValue IsNot Nothing Then
                    InsertAnnexureRow(natID, natValue)
                End If
                rs.MoveNext()
            End While

            natValue = Nothing
            gridQual.GetText(5, i, natValue)

            CountryOfOrigin = Nothing
            gridQual.GetText(4, i, CountryOfOrigin)

            rs1.Open("select id from lst_Nationality where Country = '" & Replace(CStr(CountryOfOrigin), "'", "''") & "'", cn)
            While Not rs1.EOF
                natID = Nothing
                natID = rs1.Fields("ID").Value
                If natID IsNot Nothing And natValue IsNot Nothing Then
                    InsertAnnexureRow(natID, natValue)
                End If
                rs1.MoveNext()
            End While

            ' Both recordsets must be closed before the next row reopens them.
            rs.Close()
            rs1.Close()
        Next i
        cmdSave.BackColor = SystemColors.Control
    End Sub

    Private Sub InsertAnnexureRow(ByVal natID As Object, ByVal natValue As Object)
        Dim cmd As New Command
        cmd.ActiveConnection = cn
        cmd.CommandText = "Insert into tbl_AnnexureA(CollegeEMISNumber,CampusEMISNumber,Nationality,gYear,NumberOfStudents) VALUES(" & gCollegeEMIS & "," & gCampusEMIS & "," & natID & "," & gYear & ",?)"
        ' The count goes in as a double parameter, through Val so that text is a number; the IDs
        ' are joined into the SQL text.
        cmd.Parameters.Append(cmd.CreateParameter("NumberOfStudents", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, 0, Val(natValue)))
        ' Runs on the shared connection inside the transaction that cmdSave_Click opened.
        cmd.Execute()
    End Sub

    ''' <summary>
    ''' For each grid row, all stored rows for the campus and year are read twice, once per column
    ''' pair. For each stored row, its country name is looked up and compared with the grid's
    ''' country text, so lookups grow as 30 × 2 × stored rows.
    ''' </summary>
    Sub GetPage()
        Dim NumberOfStudents As Object
        Dim Nationality As Object
        Dim Country As Object
        Dim i As Integer
        Dim r As Object = New Recordset()
        Dim rs3 As Object = New Recordset
        Dim CountryOfList As Object = ""

        frmProgressBar.Show()
        i = 0
        frmProgressBar.ProgressBar1.Minimum = 0
        frmProgressBar.ProgressBar1.Maximum = 60

        For i1 As Object = 6 To 35
            r.Open("Select Nationality, NumberOfStudents from tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS & " and gYear = " & gYear, cn)
            'Get Country of origin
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
                    If Not Country Is Nothing Then
                        ' The name must match exactly. A stored nationality whose name is in no
                        ' grid cell is not shown.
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

            r.Open("Select Nationality, NumberOfStudents from tbl_AnnexureA WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS & " and gYear = " & gYear, cn)
            'Get Country of origin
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
                    If Not Country Is Nothing Then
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
        Next i1
        frmProgressBar.ProgressBar1.Value = 60
        frmProgressBar.Close()
    End Sub

    ''' <summary>
    ''' Any key press in the grid counts as an unsaved change.
    ''' </summary>
    Private Sub gridQual_KeyDownEvent(ByVal sender As System.Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridQual.KeyDownEvent
        cmdSave.BackColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' The header rows are unhidden only for the print call, so the printout carries the EMIS
    ''' number and title.
    ''' </summary>
    Sub PrintAll()
        Dim I As Int16
        For I = 1 To 2
            gridQual.Row = I
            gridQual.RowHidden = False
        Next
        gridQual.PrintSheet(True)
        I = 0
        For I = 1 To 2
            gridQual.Row = I
            gridQual.RowHidden = True
        Next
    End Sub

    ''' <summary>
    ''' The flag is True unless a navigation button is closing the form.
    ''' </summary>
    Private Sub frmAnnexure2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub
End Class
