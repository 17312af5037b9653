Imports ADODB
''' <summary>
''' Hostel page of the survey: gridhostels lists building names for the current college and campus,
''' and gridGeneralInfo holds the detail of one building for viewing, editing, saving or deleting.
''' </summary>
Public Class frmHostels
    ''' <summary>
    ''' Shared by GETHostels, GethostelDetail and savehosteldetail; each creates a new Recordset
    ''' before opening it.
    ''' </summary>
    Dim rs As Recordset
    Public Sub frmHostels_Load(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection must be open before GETHostels reads the hostel rows at the end of this
        ' handler.
        OpenCon()
        gridhostels.SetText(1, 1, "EMIS NUMBER: " & CStr(gCampusEMIS))
        gridhostels.SetText(1, 2, "Hostel and SETA Information")
        ' Rows 1 and 2 carry the EMIS number and the title. They stay hidden on screen, and
        ' PrintAll shows them only while printing.
        For x As Short = 1 To 2 ' hide unwanted rows.
            gridhostels.Row = x
            gridhostels.RowHidden = True
        Next
        gridhostels.Height = 96
        GETHostels()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ClearText()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim msgboxtext As String
        Dim vname As Object
        Try
            vname = Nothing
            ' Column 1 of the active row holds the building name, which is the only key the delete
            ' uses besides the college and campus EMIS numbers.
            gridhostels.GetText(1, gridhostels.ActiveRow, vname)
            If vname Is Nothing Then
                Call NoHostelSelecteMssge()
                Exit Sub
            ElseIf vname IsNot Nothing AndAlso String.IsNullOrEmpty(vname) Then
                Call NoHostelSelecteMssge()
                Exit Sub
            ElseIf vname = "Name of Building" Then
                Call NoHostelSelecteMssge()
                Exit Sub
            End If

            msgboxtext = "You will not be able to reverse this action. Are you sure you want to delete " & vname & "?"
            ' The delete runs only when UserWarning returns True; any other answer leaves the
            ' table and grids unchanged.
            If UserWarning(msgboxtext) = True Then
                cn.Execute("DELETE from tbl_hostels where collegeemisnumber = " & CStr(gCollegeEMIS) & " and CampusEMisNumber = " & CStr(gCampusEMIS) & " and Physical_Building ='" & safesql(CStr(vname)) & "'")
                ' Clears name rows 4 to 8 and the detail cells, then reloads the list so the
                ' deleted building no longer appears.
                gridhostels.ClearRange(1, 4, 1, 8, True)
                Call ClearText()
                Call GETHostels()
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Blanks exactly the detail cells that GethostelDetail fills and savehosteldetail reads, so
    ''' Add starts a new building from empty fields.
    ''' </summary>
    Private Sub ClearText()
        gridGeneralInfo.SetText(7, 2, "")
        gridGeneralInfo.SetText(4, 5, "")
        gridGeneralInfo.SetText(4, 6, "")
        gridGeneralInfo.SetText(4, 8, "")
        gridGeneralInfo.SetText(4, 9, "")
        gridGeneralInfo.SetText(4, 10, "")
        gridGeneralInfo.SetText(4, 11, "")
        gridGeneralInfo.SetText(4, 12, "")
        gridGeneralInfo.SetText(4, 13, "")
        gridGeneralInfo.SetText(4, 15, "")
        gridGeneralInfo.SetText(4, 16, "")
    End Sub
    Private Sub NoHostelSelecteMssge()
        Dim msgboxtext As String
        msgboxtext = "Please click on a hostel name to delete"
        UserMessage(msgboxtext)
    End Sub

    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        ' closingFlag is False during Me.Close so FormClosing does not end the application when
        ' moving between forms. It is set back to True so a user closing the window does exit.
        closingFlag = False
        frmMainMenu.EditMode = "Edit"
        frmMainMenu.Show()
        Me.Close()
        closingFlag = True
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        closingFlag = False
        ' The form moves on only when CheckSaveButton returns True; otherwise it stays open with
        ' closingFlag restored.
        If CheckSaveButton(cmdSaveHostel, Me) = True Then
            frmPage4.Show()
            Me.Close()
        End If
        closingFlag = True
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        closingFlag = False
        frmPage2.Show()
        Me.Close()
        closingFlag = True
    End Sub

    Private Sub cmdPrintPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPage.Click
        Try
            PrintAll(1)
        Catch ex As Exception
            ErrorMessage("frmHostels", Err.Description, "Print Routine", Err.Number)
        End Try
    End Sub

    Private Sub cmdSaveHostel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveHostel.Click
        Call savehosteldetail()
    End Sub
    Private Sub gridGeneralInfo_KeyDownEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_KeyDownEvent) Handles gridGeneralInfo.KeyDownEvent
        ' Any key pressed in the detail grid turns the save button yellow to show unsaved edits; a
        ' successful save sets it back to the control colour.
        cmdSaveHostel.BackColor = Color.Yellow
    End Sub
    Private Sub gridhostels_ClickEvent(ByVal sender As Object, ByVal e As AxFPSpread._DSpreadEvents_ClickEvent) Handles gridhostels.ClickEvent
        Dim vname As Object
        vname = Nothing
        ' Reads the name in column 1 of the clicked row and loads that building's detail into
        ' gridGeneralInfo.
        gridhostels.GetText(1, e.row, vname)
        If vname Is Nothing Or String.IsNullOrEmpty(vname) = False Then
            GethostelDetail(safesql(CStr(vname)))
        End If
    End Sub
    ''' <summary>
    ''' Building names are written into column 1 from row 4 downward, one row per record, after rows
    ''' 4 to 16 are cleared.
    ''' </summary>
    Private Sub GETHostels()
        Try
            gridhostels.ClearRange(1, 4, 1, 16, True)
            rs = New Recordset

            rs.Open("Select Physical_Building from tbl_Hostels WHERE collegeemisnumber = " & CStr(gCollegeEMIS) & " and CampusEMisNumber = " & CStr(gCampusEMIS), cn)

            ' Row 4 is the first data row; rows 1 to 3 are header rows.
            Dim i As Short = 4
            While rs.EOF = False
                gridhostels.SetText(1, i, rs.Fields("Physical_Building"))
                rs.MoveNext()
                i = i + 1
            End While
            rs.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Looks up one building by college, campus and name and copies its fields into
    ''' gridGeneralInfo. If no record matches, the grid is left as it was.
    ''' </summary>
    Private Sub GethostelDetail(ByRef vname As String)
        Dim indexspace As Short
        Try
            rs = New Recordset
            rs.Open("Select * from tbl_Hostels  WHERE collegeemisnumber = " & CStr(gCollegeEMIS) & " and CampusEMisNumber = " & CStr(gCampusEMIS) & " and Physical_Building = '" & vname & "'", cn)

            If rs.EOF = False Then
                gridGeneralInfo.SetText(7, 2, rs.Fields("Num_Of_Hostels").Value)
                gridGeneralInfo.SetText(4, 9, rs.Fields("Physical_Building").Value)
                ' The two street cells are blanked first, so a street with no space, or a null
                ' street, shows empty cells instead of the previous building's values.
                gridGeneralInfo.SetText(4, 10, "")
                gridGeneralInfo.SetText(4, 11, "")

                If IsDBNull(rs.Fields("physical_street").Value) = False Then
                    ' The stored street is split at its first space. For example, "12 Main Road"
                    ' gives "12" in column 10 and "Main Road" in column 11, which reverses how
                    ' savehosteldetail joins them.
                    indexspace = InStr(1, rs.Fields("Physical_street").Value, " ")
                    If indexspace > 0 Then
                        gridGeneralInfo.SetText(4, 10, Strings.Left(rs.Fields("Physical_street").Value, indexspace - 1))
                        gridGeneralInfo.SetText(4, 11, Mid(rs.Fields("Physical_street").Value, indexspace + 1, Len(rs.Fields("Physical_street").Value)))
                    End If
                End If

                gridGeneralInfo.SetText(4, 12, rs.Fields("Physical_City").Value)
                gridGeneralInfo.SetText(4, 13, rs.Fields("Physical_Code").Value)
                gridGeneralInfo.SetText(4, 5, rs.Fields("telephone").Value)
                gridGeneralInfo.SetText(4, 6, rs.Fields("facsimile").Value)
                gridGeneralInfo.SetText(4, 15, rs.Fields("GISLong").Value)
                gridGeneralInfo.SetText(4, 16, rs.Fields("GISLat").Value)
            End If
            rs.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads every detail cell and requires a building name. It checks the GIS coordinates, then
    ''' updates the existing row for that name or inserts a new one, and refreshes the name list.
    ''' </summary>
    Private Sub savehosteldetail()
        Dim street, physicalbuildingNumber, numberOfHostels, buildingno, streetname, streettype, cityname, postalcode, vphone, vfacsimile, GisLong, GisLat As Object
        Dim msgboxtext As String
        Try
            numberOfHostels = Nothing
            gridGeneralInfo.GetText(7, 2, numberOfHostels)
            vphone = Nothing
            gridGeneralInfo.GetText(4, 5, vphone)
            vfacsimile = Nothing
            gridGeneralInfo.GetText(4, 6, vfacsimile)
            buildingno = Nothing
            gridGeneralInfo.GetText(4, 9, buildingno)
            streetname = Nothing
            gridGeneralInfo.GetText(4, 10, streetname)
            streettype = Nothing
            gridGeneralInfo.GetText(4, 11, streettype)
            cityname = Nothing
            gridGeneralInfo.GetText(4, 12, cityname)
            postalcode = Nothing
            gridGeneralInfo.GetText(4, 13, postalcode)
            GisLong = Nothing
            gridGeneralInfo.GetText(4, 15, GisLong)
            GisLat = Nothing
            gridGeneralInfo.GetText(4, 16, GisLat)

            ' A missing or empty name (cell 4,9) stops the save, because the name is the lookup
            ' key for both the update and the insert.
            If buildingno Is Nothing = False Then
                If buildingno Is Nothing OrElse String.IsNullOrEmpty(buildingno) = False Then
                    physicalbuildingNumber = CStr(buildingno)
                Else
                    msgboxtext = "You must enter the name of the hostel to save data"
                    UserMessage(msgboxtext)
                    Exit Sub
                End If
            Else
                msgboxtext = "You must enter the name of the hostel to save data"
                UserMessage(msgboxtext)
                Exit Sub
            End If

            rs = New Recordset
            ' Street number and street name are joined with one space. GethostelDetail later
            ' splits the stored street at that same first space.
            street = "" & streetname & " " & streettype & ""
            ' Longitude is accepted only when it is above 15.999999 and below 34. For example,
            ' 28.2 passes and 15.5 is rejected with the button left yellow.
            If GisLong <= 15.999999 Or GisLong >= 34 Then
                msgboxtext = "Longitude value must be between 16 and 33"
                UserMessage(msgboxtext)
                cmdSaveHostel.BackColor = Color.Yellow
                Exit Sub
            End If
            ' Latitude is accepted only when it is above -35.000001 and below -21.999999. For
            ' example, -26.1 passes and -34.9 passes, while -35.2 is rejected.
            If GisLat <= -35.000001 Or GisLat >= -21.999999 Then
                msgboxtext = "Latitude value must be between -35 and -22"
                UserMessage(msgboxtext)
                cmdSaveHostel.BackColor = Color.Yellow
                Exit Sub
            End If
            ' The record is matched on college, campus and building name. Typing a different name
            ' therefore adds a new building instead of renaming the old one.
            rs.Open("Select * from tbl_Hostels WHERE collegeemisnumber = " & CStr(gCollegeEMIS) & " and CampusEMisNumber = " & CStr(gCampusEMIS) & " and physical_building =  '" & safesql(CStr(physicalbuildingNumber)) & "'", cn)
            If rs.EOF = False Then
                cn.Execute("UPDATE tbl_Hostels set Num_Of_Hostels = '" & safesql(CStr(numberOfHostels)) & "',physical_building ='" & safesql(CStr(physicalbuildingNumber)) & "',physical_Street = '" & safesql(CStr(streetname)) & " " & safesql(CStr(streettype)) & "',physical_city = '" & safesql(CStr(cityname)) & "',physical_code ='" & safesql(CStr(postalcode)) & "',telephone ='" & safesql(CStr(vphone)) & "',facsimile = '" & safesql(CStr(vfacsimile)) & "',GISlat = '" & GisLat & "',GISLong ='" & GisLong & "' WHERE collegeemisnumber = " & CStr(gCollegeEMIS) & " and CampusEMisNumber = " & CStr(gCampusEMIS) & " and physical_building = '" & safesql(CStr(physicalbuildingNumber)) & "'")
            Else
                ' A new row also records the survey year from gYear. The hostel count is passed
                ' through Val, so non-numeric text becomes 0.
                cn.Execute("INSERT INTO tbl_Hostels (CollegeEmisNumber,CampusEMISnumber,SurveyYear,Num_Of_Hostels,Physical_Building,Physical_street,Physical_city,Physical_Code,Telephone, Facsimile,GISLat,GISlong)  VALUES (" & CStr(gCollegeEMIS) & "," & " " & CStr(gCampusEMIS) & ", " & " " & gYear & "," & Val(numberOfHostels) & "," & " '" & safesql(CStr(physicalbuildingNumber)) & "'," & " '" & safesql(CStr(street)) & "'," & " '" & safesql(CStr(cityname)) & "'," & " '" & safesql(CStr(postalcode)) & "'," & " '" & safesql(CStr(vphone)) & "'," & " '" & safesql(CStr(vfacsimile)) & "'," & " '" & GisLat & "'," & " '" & GisLong & "' )")
            End If
            ' The button colour returns to normal only after the update or insert runs without an
            ' exception.
            cmdSaveHostel.BackColor = SystemColors.Control
            GETHostels()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A value of 1 calls PrintSheet with True; any other value uses the default call.
    ''' </summary>
    Public Sub PrintAll(ByVal value As Integer)
        Dim x As Short
        ' The header rows are shown so the EMIS number and the title appear on the printout.
        For x = 1 To 2
            gridhostels.Row = x
            gridhostels.RowHidden = False
        Next
        If value = 1 Then
            gridhostels.PrintSheet(True)
        Else
            gridhostels.PrintSheet()
        End If
        x = 0
        ' The header rows are hidden again after printing, to match the layout set in
        ' frmHostels_Load.
        For x = 1 To 2 ' hide unwanted rows.
            gridhostels.Row = x
            gridhostels.RowHidden = True
        Next
    End Sub

    ''' <summary>
    ''' Ends the whole application only when the form is closed other than through the navigation
    ''' buttons, which clear closingFlag around Me.Close.
    ''' </summary>
    Private Sub frmHostels_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub
End Class
