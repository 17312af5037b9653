' Edits the general-information page of a college campus survey in a spreadsheet grid: it loads
' one tbl_GeneralInformation row and that campus's tbl_SETAAccreditation rows, and writes both
' back. On load the form hides header and print-only rows, calls OpenCon then GetPage to fill the
' grid, and then writes the college and campus EMIS numbers into it. Save runs the required-field
' and SETA checks in cmdSave_Click before SavePage. SavePage checks the GIS ranges, replaces the
' accreditation rows and updates the general row. A yellow Save button marks unsaved edits; key
' presses and checkbox clicks set it, and a completed save resets it. Every grid call takes the
' column first, then the row.
Imports ADODB
Imports System.ComponentModel
Public Class frmPage2
    ''' <summary>
    ''' Recordset over this campus's tbl_GeneralInformation row, opened by GetPage and read again at
    ''' the end of GetPage for the GIS fields.
    ''' </summary>
    Dim rs As Recordset
    Dim vedid As String
    Public Sub frmPage2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim vspace As Object = Nothing

        gridGeneralInfo.SetActiveCell(6, 6)
        Me.Text = Formcaption("General Information")
        gridGeneralInfo.SetText(1, 1, "EMIS NUMBER: " & gCampusEMIS)
        gridGeneralInfo.SetText(1, 2, "General Information")

        'hide header


        Dim i As Int16
        ' Rows 1–2 hold the EMIS and title text written above, and rows 37–45 are also hidden;
        ' PrintAll shows both ranges only while printing and then hides them again.
        For i = 1 To 2
            gridGeneralInfo.Row = i
            gridGeneralInfo.RowHidden = True
        Next

        i = 0
        For i = 37 To 45
            gridGeneralInfo.Row = i
            gridGeneralInfo.RowHidden = True
        Next

        ' The connection must be open before GetPage, because GetPage opens both recordsets on cn.
        OpenCon()
        GetPage()
        ' Column 6, row 5 falls back to vInstitutionName only when GetPage left it as an empty
        ' string; a cell that returns Nothing keeps its value.
        gridGeneralInfo.GetText(6, 5, vspace)
        If Not vspace Is Nothing Then
            If vspace = "" Then
                gridGeneralInfo.SetText(6, 5, vInstitutionName)
            End If
        End If

        ' The EMIS cells are filled after GetPage. SavePage reads the college and campus numbers
        ' for the accreditation delete and insert back out of these two cells.
        gridGeneralInfo.SetText(6, 3, gCollegeEMIS)
        gridGeneralInfo.SetText(12, 3, gCampusEMIS)

    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' While closingFlag is False, FormClosing does not end the application, so closing this
        ' form to open the next one is not treated as quitting; the flag is restored afterwards.
        closingFlag = False
        ' The form only moves on when CheckSaveButton returns True; otherwise it stays open and
        ' nothing is shown.
        If CheckSaveButton(Me.cmdSave, Me) Then

            frmHostels.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        If CheckSaveButton(Me.cmdSave, Me) Then

            frmMainMenu.EditMode = "Edit"
            frmMainMenu.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            ' Passing 1 makes PrintAll call PrintSheet(True); any failure is reported through
            ' ErrorMessage and the form stays as it was.
            PrintAll(1)
        Catch ex As Exception
            ErrorMessage("frmPage2", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'code to check if all compulsory fields have values'
        Dim vansQ1, vansQ2, vansQ3, vansq6, vansq6b As Object
        vansQ1 = Nothing
        vansQ2 = Nothing
        vansQ3 = Nothing
        vansq6 = Nothing
        vansq6b = Nothing

        ' Cells read are the second street part (6,19), physical city (6,20), manager (6,26), MIS
        ' system (13,28) and MIS manager (13,33), the same cells SavePage stores.
        gridGeneralInfo.GetText(6, 19, vansQ1)
        gridGeneralInfo.GetText(6, 20, vansQ2)
        gridGeneralInfo.GetText(6, 26, vansQ3)
        gridGeneralInfo.GetText(13, 28, vansq6)
        gridGeneralInfo.GetText(13, 33, vansq6b)

        ' A cell that returns Nothing and one holding an empty string both block saving, so each
        ' field needs both tests.
        If vansQ1 Is Nothing Or vansQ2 Is Nothing Then
            UserMessage("Please complete the physical address of the college to continue")
            Exit Sub
        End If
        If (Not vansQ1 Is Nothing AndAlso CStr(vansQ1) = "") Or (Not vansQ2 Is Nothing AndAlso CStr(vansQ2) = "") Then
            UserMessage("Please complete the physical address of the college to continue")
            Exit Sub
        End If

        If vansQ3 Is Nothing Then
            UserMessage("Please complete the name of the principal or campus manager to continue")
            Exit Sub
        End If
        If Not vansQ3 Is Nothing AndAlso CStr(vansQ3) = "" Then
            UserMessage("Please complete the name of the principal or campus manager to continue")
            Exit Sub
        End If

        ' Val yields 0 for empty or non-numeric text, so these two answers must hold a non-zero
        ' number.
        If Val(vansq6) = 0 Then
            UserMessage("Please complete question 1.14 to continue")
            Exit Sub
        End If

        If Val(vansq6b) = 0 Then
            UserMessage("Please complete question 1.14.3 to continue")
            Exit Sub

        End If
        Dim vans2, vans1 As Object
        vans2 = False

        ' The outer index is the grid column and the inner one the row. Any cell in rows 48–51 of
        ' the scanned columns that holds "1" counts as a ticked SETA, and one tick is enough to
        ' pass.
        For i As Int16 = 4 To 16
            If Not i = 5 Or Not i = 7 Or Not i = 9 Or Not i = 10 Or Not i = 12 Or Not i = 13 Or Not i = 15 Then
                For j As Object = 48 To 51
                    vans1 = Nothing
                    gridGeneralInfo.GetText(i, j, vans1)

                    If vans1 = "1" Then
                        vans2 = True
                        Exit For
                    End If
                Next
            End If
        Next
        If vans2 = False Then
            UserMessage("Please Select the SETAS your college is registered with!")
            Exit Sub
        End If

        ' SavePage is reached only when every check above passes; it has further GIS checks of its
        ' own that can still stop the save.
        SavePage()
    End Sub
    Private Sub SavePage()

        Dim vCollege, vCampus, vGISLong, vGISLat, vCPhysBuild, vCPhysStr, vCPhysCity, vCPhysCode, vCPhysArea, vCPhonNo, vCEmail, vCPcode, vCpostArea As Object
        Dim vCFaxNo, vCwebsite, vCMisMgr, vCMisPhoneNo, vCMisFaxNo, vCMisEmail, vYear, vCMISMGrsysttemcode, vCMISMGRCProg, vCMISMGRother, vMisMrgrName As Object
        Dim vMunicipalArea, vCellphone, vMisManager As Object

        Dim vansq7, vansq8, vansq9 As Object
        Dim vans5, ans As Object
        vCollege = Nothing
        vCampus = Nothing
        vCPcode = Nothing
        vCPhysBuild = Nothing
        vCampus = Nothing
        vCPhysStr = Nothing
        vCPhysCity = Nothing
        vCPhysCode = Nothing
        vCPhysArea = Nothing
        vCPhonNo = Nothing
        vCFaxNo = Nothing
        vCpostArea = Nothing
        vCEmail = Nothing
        vCwebsite = Nothing
        vCMisMgr = Nothing
        vCMisPhoneNo = Nothing
        vCMisFaxNo = Nothing
        vCMisEmail = Nothing
        vYear = Nothing
        vCMISMGrsysttemcode = Nothing
        vCMISMGRCProg = Nothing
        vCMISMGRother = Nothing
        vMisMrgrName = Nothing
        vMunicipalArea = Nothing
        vCellphone = Nothing
        vMisManager = Nothing
        vansq7 = Nothing
        vansq8 = Nothing
        vansq9 = Nothing
        vGISLong = Nothing
        vGISLat = Nothing
        Try

            ' The grid-to-field mapping here must match the SetText calls in GetPage cell for
            ' cell, or saved values would load into the wrong cells.
            gridGeneralInfo.GetText(6, 3, vCollege)
            gridGeneralInfo.GetText(12, 3, vCampus)
            gridGeneralInfo.GetText(6, 12, vCPcode)
            gridGeneralInfo.GetText(6, 13, vCpostArea)
            gridGeneralInfo.GetText(6, 14, vCPhysArea)
            gridGeneralInfo.GetText(6, 15, vCPhysCity)
            gridGeneralInfo.GetText(13, 15, vCPhysCode)
            gridGeneralInfo.GetText(6, 17, vCPhysBuild)
            gridGeneralInfo.GetText(6, 18, vCPhysStr)
            ' Columns 6, rows 18 and 19 are two halves of the street line, stored as one
            ' Physical_Street value joined by a space; GetPage splits the value back at its first
            ' space.
            gridGeneralInfo.GetText(6, 19, vansq7)
            gridGeneralInfo.GetText(6, 20, vansq8)
            gridGeneralInfo.GetText(13, 20, vansq9)
            gridGeneralInfo.GetText(6, 21, vMunicipalArea)
            gridGeneralInfo.GetText(6, 22, vCPhonNo)
            gridGeneralInfo.GetText(13, 22, vCFaxNo)
            gridGeneralInfo.GetText(6, 24, vCEmail)
            gridGeneralInfo.GetText(6, 25, vCwebsite)
            gridGeneralInfo.GetText(6, 26, vCMisMgr)
            gridGeneralInfo.GetText(9, 27, vCellphone)
            gridGeneralInfo.GetText(13, 28, vCMISMGrsysttemcode)
            gridGeneralInfo.GetText(14, 29, vCMISMGRCProg)
            gridGeneralInfo.GetText(3, 31, vCMISMGRother)
            gridGeneralInfo.GetText(13, 32, vYear)
            gridGeneralInfo.GetText(13, 33, vMisManager)
            gridGeneralInfo.GetText(9, 34, vMisMrgrName)
            gridGeneralInfo.GetText(6, 35, vCMisPhoneNo)
            gridGeneralInfo.GetText(13, 35, vCMisFaxNo)
            gridGeneralInfo.GetText(6, 36, vCMisEmail)
            gridGeneralInfo.GetText(7, 54, vGISLong)
            gridGeneralInfo.GetText(7, 55, vGISLat)
            ' Longitude passes when it is above 15.999999 and below 34, so 16 and 33.5 are
            ' accepted while 15.999999 and 34 are rejected. A failure leaves the button yellow and
            ' writes nothing.
            If vGISLong <= 15.999999 Or vGISLong >= 34 Then
                UserMessage("Longitude value must be between 16 and 33")
                cmdSave.BackColor = Color.Yellow
                Exit Sub
            End If
            ' Latitude passes when it is above -35.000001 and below -21.999999, so -35 and -22 are
            ' accepted while -35.5 and -21.5 are rejected.
            If vGISLat <= -35.000001 Or vGISLat >= -21.999999 Then
                UserMessage("Latitude value must be between -35 and -22")
                cmdSave.BackColor = Color.Yellow
                Exit Sub
            End If
            ' All of the campus's accreditation rows are deleted and then re-inserted from the
            ' ticked boxes, so unticking a box removes its SETA on the next save.
            cn.Execute("DELETE * FROM tbl_SETAAccreditation WHERE CollegeEmisNumber = " & Val(vCollege) & " and CampusEMISNumber = " & Val(vCampus))
            Dim vAGRISetacode As Integer
            For l As Int16 = 4 To 16
                ' Only checkbox columns 4, 6, 8, 11, 14 and 16 pass this test, the same columns
                ' the click handler watches.
                If Not l = 5 And Not l = 7 And Not l = 9 And Not l = 10 And Not l = 12 And Not l = 13 And Not l = 15 Then
                    For k As Int16 = 48 To 51
                        ans = Nothing
                        gridGeneralInfo.GetText(l, k, ans)
                        If ans = "1" Then
                            vans5 = Nothing
                            ' The SETA name sits two columns left of checkbox columns 4, 11 and 14
                            ' and one column left of the others. For example, a tick at column 8,
                            ' row 50 takes its name from column 7, row 50.
                            If l = 4 Or l = 11 Or l = 14 Then
                                gridGeneralInfo.GetText(l - 2, k, vans5)
                            Else
                                gridGeneralInfo.GetText(l - 1, k, vans5)
                            End If

                            ' A name not listed in GETSETAID gives the Integer default of 0, and
                            ' that 0 is still inserted.
                            vAGRISetacode = GETSETAID(vans5)
                            cn.Execute("Insert into tbl_SETAAccreditation(CollegeEmisNumber,CampusEmisNumber,SurveyYear,SETAID)" & _
                                            "VALUES(" & Val(vCollege) & "," & Val(vCampus) & "," & gYear & "," & vAGRISetacode & ")")
                        End If

                    Next
                End If
            Next

            ' Street parts are joined with a single space, while the MIS system and programme
            ' codes go through Val and are stored as numbers. The WHERE clause uses the global
            ' EMIS numbers, which Load also wrote into the grid cells used by the accreditation
            ' statements.
            cn.Execute("UPDATE tbl_GeneralInformation set Postal_box = '" & safesql(vCPcode) & "',Postal_bag = '" & safesql(vCpostArea) & "'," & _
              "Postal_office = '" & safesql(vCPhysArea) & "',Postal_city = '" & safesql(vCPhysCity) & "',Postal_Code = '" & safesql(vCPhysCode) & "'," & _
              " Physical_Building = '" & safesql(vCPhysBuild) & "'," & _
              " Physical_Street = '" & safesql(vCPhysStr) & " " & safesql(vansq7) & "',Physical_City = '" & safesql(vansq8) & "',Physical_Code = '" & safesql(vansq9) & "'," & _
              " Cellphone = '" & safesql(vCellphone) & "',email = '" & safesql(vCEmail) & "',website = '" & safesql(vCwebsite) & "'," & _
              " MISManager = '" & safesql(vMisManager) & "',MISSystem = " & Val(vCMISMGrsysttemcode) & ",MISProgramme = " & Val(vCMISMGRCProg) & ", MISProgrammeOther = '" & safesql(vCMISMGRother) & "', MISManagerName = '" & safesql(vMisMrgrName) & "',Municipalarea = '" & safesql(vMunicipalArea) & "'," & _
              " Manager = '" & safesql(vCMisMgr) & "',Telephone = '" & safesql(vCPhonNo) & "',Facsimile = '" & safesql(vCFaxNo) & "'," & _
              " MISTelephone = '" & safesql(vCMisPhoneNo) & "',MISFacsimile = '" & safesql(vCMisFaxNo) & "',MISEmail= '" & safesql(vCMisEmail) & "',MISYear = '" & safesql(vYear) & "',SurveyYear = '" & gYear & "'," & _
              " GISLongitude = '" & safesql(vGISLong) & "', GISLatitude = '" & safesql(vGISLat) & "' " & _
              " where CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS)
            ' Resetting the colour clears the unsaved-changes mark once the page is saved.
            cmdSave.BackColor = System.Drawing.SystemColors.Control

        Catch ex As Exception
            ErrorMessage("frmPage2", Err.Description, "SavePage Routine", Err.Number)
        End Try

    End Sub
    ''' <summary>
    ''' Maps a SETA label to its stored ID, 1 to 21; GETSETANAME holds the reverse table, and the
    ''' two must stay in step for saved ticks to reload.
    ''' </summary>
    Private Function GETSETAID(ByRef vans2 As String) As Integer
        Select Case vans2
            Case "AGRISETA"
                Return 1
            Case "BANKSETA"
                Return 2
            Case "CATHSSET"
                Return 3
            Case "CETA"
                Return 4
            Case "CHIETA"
                Return 5
            Case "ETDP-SETA"
                Return 6
            Case "EWSETA"
                Return 7
            Case "FASSET"
                Return 8
            Case "FOODBEV"
                Return 9
            Case "FP&M SETA"
                Return 10
            Case "HWSETA"
                Return 11
            Case "INSETA"
                Return 12
            Case "LGSETA"
                Return 13
            Case "MERSETA"
                Return 14
            Case "MICT SETA"
                Return 15
            Case "MQA"
                Return 16
            Case "PSETA"
                Return 17
            Case "SASSETA"
                Return 18
            Case "SERVICES SETA"
                Return 19
            Case "TETA"
                Return 20
            Case "W&R-SETA"
                Return 21
        End Select
    End Function
    Private Sub GetPage()
        Try

            rs = New Recordset
            Dim rs2 As Recordset
            rs2 = New Recordset
            ' Both queries filter on the global college and campus EMIS numbers, so the page shows
            ' one campus at a time.
            rs.Open("Select * from tbl_GeneralInformation WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS, cn)
            rs2.Open("Select * from tbl_SETAAccreditation WHERE CollegeEmisNumber = " & gCollegeEMIS & " and CampusEMISnumber = " & gCampusEMIS, cn)

            ' With no general row, the text cells stay as they are, but the SETA ticks are still
            ' restored from rs2.
            If Not rs.EOF Then
                gridGeneralInfo.SetText(6, 6, rs!Collegename.Value)
                gridGeneralInfo.SetText(6, 7, rs!CampusName.Value)
                gridGeneralInfo.SetText(14, 8, rs!provincecd.Value)
                gridGeneralInfo.SetText(13, 5, rs!sitetype.Value)
                gridGeneralInfo.SetText(6, 12, rs!Postal_box.Value)
                gridGeneralInfo.SetText(6, 13, rs!Postal_bag.Value)
                gridGeneralInfo.SetText(6, 14, rs!Postal_office.Value)
                gridGeneralInfo.SetText(6, 15, rs!Postal_city.Value)
                gridGeneralInfo.SetText(13, 15, rs!Postal_Code.Value)
                gridGeneralInfo.SetText(6, 17, rs!Physical_Building.Value)
                ' The split relies on a space inside the stored street, which SavePage always
                ' writes. For example, "12 Main Road" puts "12" in row 18 and "Main Road" in row
                ' 19.
                If Not IsDBNull(rs!physical_street.Value) Then
                    Dim vpos As Int16
                    vpos = InStr(1, rs!Physical_street.Value, " ")

                    gridGeneralInfo.SetText(6, 19, Mid(rs!Physical_street.Value, vpos + 1, Len(rs!Physical_street.Value)))
                    gridGeneralInfo.SetText(6, 18, Strings.Left(rs!Physical_street.Value, vpos - 1))
                End If

                gridGeneralInfo.SetText(6, 20, rs!Physical_City.Value)
                gridGeneralInfo.SetText(13, 20, rs!Physical_Code.Value)
                gridGeneralInfo.SetText(6, 21, rs!municipalarea.Value)
                gridGeneralInfo.SetText(6, 22, rs!telephone.Value)
                gridGeneralInfo.SetText(13, 22, rs!facsimile.Value)
                gridGeneralInfo.SetText(6, 24, rs!email.Value)
                gridGeneralInfo.SetText(6, 25, rs!website.Value)
                gridGeneralInfo.SetText(6, 26, rs!Manager.Value)
                gridGeneralInfo.SetText(9, 27, rs!Cellphone.Value)
                gridGeneralInfo.SetText(13, 28, rs!MISSystem.Value)
                gridGeneralInfo.SetText(14, 29, rs!MISProgramme.Value)
                gridGeneralInfo.SetText(3, 31, rs!MISProgrammeOther.Value)
                gridGeneralInfo.SetText(13, 32, rs!MISYear.Value)
                gridGeneralInfo.SetText(13, 33, rs!MISManager.Value)
                gridGeneralInfo.SetText(9, 34, rs!MISManagerName.Value)
                gridGeneralInfo.SetText(6, 35, rs!MIStelephone.Value)
                gridGeneralInfo.SetText(13, 35, rs!MISfacsimile.Value)
                gridGeneralInfo.SetText(6, 36, rs!MISemail.Value)
            End If
            Dim i As Int16
            Dim vSETAcode As Integer
            Dim vSETAName As String
            Dim vans1 As Object
            vSETAName = 0
            ' For each stored SETAID, the ID is turned back into its name and every label cell in
            ' rows 48–51 is searched. For example, ID 5 gives "CHIETA"; if column 5, row 49 holds
            ' that label, column 6, row 49 gets 1.
            While Not rs2.EOF
                vSETAcode = rs2!SETAID.Value
                vSETAName = GETSETANAME(vSETAcode)
                For i = 4 To 16
                    If (i = 4 Or i = 6 Or i = 8 Or i = 11 Or i = 14 Or i = 16) Then
                        For j As Int16 = 48 To 51
                            vans1 = Nothing
                            ' Same label-column offsets as in SavePage: two columns left for 4, 11
                            ' and 14, and one column left otherwise.
                            If i = 4 Or i = 11 Or i = 14 Then
                                gridGeneralInfo.GetText(i - 2, j, vans1)
                            Else
                                gridGeneralInfo.GetText(i - 1, j, vans1)
                            End If

                            If (vSETAName = vans1) Then
                                ' IDs with no name give an empty string and a zero check, so rows
                                ' stored with ID 0 never tick a box.
                                If vSETAcode > 0 Then gridGeneralInfo.SetText(i, j, 1)

                            End If
                        Next
                    End If

                Next

                vSETAcode = 0
                rs2.MoveNext()
            End While
            ' GIS values are read from the general recordset after the SETA loop.
            gridGeneralInfo.SetText(7, 54, rs!GISLongitude.Value)
            gridGeneralInfo.SetText(7, 55, rs!GISLatitude.Value)
        Catch ex As Exception
            ErrorMessage("frmPage2", Err.Description, "GetPage Routine", Err.Number)
        End Try
    End Sub
    ''' <summary>
    ''' Reverse of GETSETAID; an ID outside 1–21 returns an empty string, which matches no label
    ''' cell in GetPage.
    ''' </summary>
    Private Function GETSETANAME(ByRef vans2 As Int32) As String

        Select Case vans2
            Case 1
                Return "AGRISETA"
            Case 2
                Return "BANKSETA"
            Case 3
                Return "CATHSSET"
            Case 4
                Return "CETA"
            Case 5
                Return "CHIETA"
            Case 6
                Return "ETDP-SETA"
            Case 7
                Return "EWSETA"
            Case 8
                Return "FASSET"
            Case 9
                Return "FOODBEV"
            Case 10
                Return "FP&M SETA"
            Case 11
                Return "HWSETA"
            Case 12
                Return "INSETA"
            Case 13
                Return "LGSETA"
            Case 14
                Return "MERSETA"
            Case 15
                Return "MICT SETA"
            Case 16
                Return "MQA"
            Case 17
                Return "PSETA"
            Case 18
                Return "SASSETA"
            Case 19
                Return "SERVICES SETA"
            Case 20
                Return "TETA"
            Case 21
                Return "W&R-SETA"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Any key pressed in the grid marks the page unsaved by turning Save yellow, whether or not a
    ''' value actually changes.
    ''' </summary>
    Private Sub gridGeneralInfo_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridGeneralInfo.KeyDownEvent
        cmdSave.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Only a change in row 16 acts, using the value in column 12, row 16. A value of 1 unlocks the
    ''' five dependent cells, 2 locks them and clears their text, and any other value leaves them
    ''' untouched.
    ''' </summary>
    Private Sub gridGeneralInfo_Change(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_ChangeEvent) Handles gridGeneralInfo.Change
        Dim vans As Object = Nothing
        With Me.gridGeneralInfo
            .GetText(12, 16, vans)
            If e.row = 16 Then
                If Val(vans) = 1 Then
                    .Row = 17 : .Col = 12 : .Lock = False
                    .Row = 18 : .Col = 2 : .Lock = False

                    .Row = 19 : .Col = 11 : .Lock = False
                    .Row = 20 : .Col = 11 : .Lock = False
                    .Row = 21 : .Col = 12 : .Lock = False

                ElseIf Val(vans) = 2 Then
                    ' Cells are cleared as they are locked, so no answer stays hidden behind a
                    ' locked cell and gets saved.
                    .Row = 17 : .Col = 12 : .Lock = True
                    .SetText(12, 17, "")
                    .Row = 18 : .Col = 2 : .Lock = True
                    .SetText(2, 18, "")
                    .Row = 19 : .Col = 11 : .Lock = True
                    .SetText(11, 19, "")
                    .Row = 20 : .Col = 11 : .Lock = True
                    .SetText(11, 20, "")
                    .Row = 21 : .Col = 12 : .Lock = True
                    .SetText(12, 21, "")
                End If

            End If

        End With

    End Sub
    ''Page2print
    Public Sub PrintAll(ByVal value As Int32)
        ' Unhides the same rows that Load hides, prints in landscape, then hides them again, so
        ' the on-screen layout is unchanged once printing ends.
        Dim i As Int16

        For i = 1 To 2
            gridGeneralInfo.Row = i
            gridGeneralInfo.RowHidden = False
        Next

        i = 0
        For i = 37 To 45
            gridGeneralInfo.Row = i

            gridGeneralInfo.RowHidden = False

        Next


        gridGeneralInfo.PrintOrientation = FPSpread.PrintOrientationConstants.PrintOrientationLandscape
        ' A value of 1 passes True to PrintSheet; any other value calls it with no argument.
        If value = 1 Then
            gridGeneralInfo.PrintSheet(True)

        Else
            gridGeneralInfo.PrintSheet()
        End If

        i = 0
        ' The rows are re-hidden only if printing returns normally; an exception from PrintSheet
        ' skips this and leaves them visible.
        For i = 1 To 2
            gridGeneralInfo.Row = i

            gridGeneralInfo.RowHidden = True

        Next

        i = 0
        For i = 37 To 45
            gridGeneralInfo.Row = i
            gridGeneralInfo.RowHidden = True
        Next


    End Sub

    ''' <summary>
    ''' A click on a SETA checkbox cell, rows 48–51 in columns 4, 6, 8, 11, 14 or 16, marks the page
    ''' unsaved, because a checkbox toggle does not go through KeyDown.
    ''' </summary>
    Private Sub gridGeneralInfo_ClickEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_ClickEvent) Handles gridGeneralInfo.ClickEvent
        Dim rw As Int32
        Dim cl As Int32
        rw = Me.gridGeneralInfo.ActiveRow
        cl = Me.gridGeneralInfo.ActiveCol
        If rw = 48 Or rw = 49 Or rw = 50 Or rw = 51 Then
            If cl = 4 Or cl = 6 Or cl = 8 Or cl = 11 Or cl = 14 Or cl = 16 Then
                cmdSave.BackColor = Color.Yellow
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing the form any other way than through Next or Previous, where closingFlag stays True,
    ''' ends the whole application.
    ''' </summary>
    Private Sub frmPage2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If closingFlag = True Then
            Application.Exit()

        End If
    End Sub
End Class
