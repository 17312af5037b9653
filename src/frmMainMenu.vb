''' <summary>
''' Lets the user pick a survey site through cascading combo boxes (province, then college, then
''' campus) filled from lst_province and lst_college over the shared connection cn. It registers
''' that site for the survey year in tbl_GeneralInformation and stores its codes in gCollegeEMIS and
''' gCampusEMIS. Other forms read those globals, and several navigation buttons need both to be
''' nonzero. EditMode must be set before the form loads, because Load reads it to choose between the
''' Add and Edit layouts. The print button loads each survey page in turn and prints it for the site
''' in the code text boxes.
''' </summary>
Public Class frmMainMenu
    ''' <summary>
    ''' Shared by every query method below; each assigns a new Recordset before opening, so a value
    ''' in it is meaningful only inside the method that opened it.
    ''' </summary>
    Dim rs As ADODB.Recordset
    ''' <summary>
    ''' Set only through EditMode and compared with "Add" and "Edit". If it holds neither value,
    ''' Load applies neither layout, and the option handlers still clear the selection because they
    ''' skip only in "Edit".
    ''' </summary>
    Dim m_Editmode As String
    ''' <summary>
    ''' Name of the college that owns the campus last picked in cboCampus.
    ''' </summary>
    Dim vcollege As String

    ''' <summary>
    ''' Order matters: the connection must be open before LoadProvinces queries it, and provinces
    ''' must be loaded before GetSite writes the province name into cboProvince.
    ''' </summary>
    Private Sub frmMainMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        disclaimer = False
        OpenCon()
        LoadProvinces()

        If gCampusEMIS = 0 And gCollegeEMIS = 0 Then
            gCampusEMIS = 0
            gCollegeEMIS = 0
        End If

        ' Outside Edit mode GetSite runs only when both globals are nonzero, since its query
        ' filters on both codes.
        If m_Editmode = "Edit" Then
            GetSite()
        Else
            If gCampusEMIS <> 0 And gCollegeEMIS <> 0 Then
                GetSite()
            End If

        End If

        ' Add unlocks the site-selection group and locks GroupBox3. Edit does the reverse, so a
        ' stored site cannot be changed.
        If m_Editmode = "Add" Then
            GroupBox1.Enabled = True
            GroupBox3.Enabled = False
            GroupBox1.Text = "Select a college or campus"
        ElseIf m_Editmode = "Edit" Then
            GroupBox1.Enabled = False
            GroupBox3.Enabled = True
        End If

        ' ReDim Preserve to upper bound 0 leaves each array with one element, keeping the value of
        ' element 0.
        ReDim Preserve Field_Array_Table_Seqno(0)
        ReDim Preserve Quest_Array(0)
        ' The same rule appears in cmdContinue_Click: a central office (optHO) disables GroupBox5
        ' and clears studentFlag, and a campus enables both. The two places must change together.
        If optHO.Checked = True Then
            GroupBox5.Enabled = False
            studentFlag = False

        Else
            studentFlag = True
            GroupBox5.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Write-only, and read once by Load, so it has no effect if it is set after the form has
    ''' loaded.
    ''' </summary>
    WriteOnly Property EditMode() As String
        Set(ByVal value As String)
            m_Editmode = value
        End Set
    End Property

    Private Sub cboCampus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCampus.SelectedIndexChanged
        Try
            ' Clearing the campus list leaves no campus selected, and there is nothing to look up.
            If cboCampus.SelectedIndex = -1 Then Exit Sub
            ' The campus list is filled only from a selected college, so this guards against a
            ' campus chosen from a stale list.
            If cboCollege.SelectedIndex = -1 Then
                UserMessage("You must select a college before you can select a site")
            Else
                rs = New ADODB.Recordset
                ' The campus code comes from the item data stored by
                ' cboCollege_SelectedIndexChanged, and only the first matching row is read.
                rs.Open("Select collegeemisnumber, collegename,campusemisnumber,campusname from lst_college where campusemisnumber =  " & GetItemData(cboCampus, cboCampus.SelectedIndex), cn)

                txtColEmis.Text = rs.Fields("collegeemisnumber").Value
                txtCamEmis.Text = rs.Fields("CampusEMisnumber").Value
                vcollege = rs.Fields("Collegename").Value
                rs.Close()
                ' Yellow marks Continue as the next step; cmdContinue_Click restores the system
                ' control colour once the site is accepted.
                cmdContinue.BackColor = Color.Yellow
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub cboCampus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCampus.KeyPress
        ' KeyAscii is always 0 by the test below, so every keystroke becomes a null character and
        ' is marked handled. Typing never changes the text, and picking from the list is the only
        ' input.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = 0
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinue.Click
        ' Validation shows its own message and sets focus, so a failing check simply ends the
        ' click.
        If Not Validation() Then Exit Sub
        Try
            rs = New ADODB.Recordset()
            ' Val turns empty or non-numeric text into 0, so a blank campus code queries campus 0.
            ' gYear is compared as a quoted string.
            rs.Open("Select * from tbl_Generalinformation where campusemisnumber = " & Val(txtCamEmis.Text) & " and surveyyear = '" & gYear.ToString & "'", cn)
            ' A row for this campus and year means the site is already registered, and it must be
            ' opened from the institution list instead.
            If Not rs.EOF Then
                UserMessage("The campus or college that you have selected already exists in the database. Return to the institution list and select the institution for editing.")
                rs.Close()
            Else
                rs.Close()
                ' Runs only when no row matches this campus and gYear. It moves every row of the
                ' campus to gYear. For example, campus 123 with one row for an earlier year gets
                ' that row relabelled, and a campus with no rows changes nothing.
                cn.Execute("Update tbl_generalinformation set surveyyear = '" & gYear.ToString & "' where campusemisnumber = " & Val(txtCamEmis.Text))
                ' From here both globals are nonzero for a real site, which unlocks cmdGeneral,
                ' cmdHostel and cmdStafffSummary.
                gCollegeEMIS = txtColEmis.Text
                gCampusEMIS = txtCamEmis.Text

                If optHO.Checked = True Then
                    GroupBox5.Enabled = False
                    studentFlag = False
                Else
                    GroupBox5.Enabled = True
                    studentFlag = True

                End If

                ' Locking the selection group after acceptance keeps the globals and the text
                ' boxes in agreement.
                GroupBox1.Enabled = False
                GroupBox3.Enabled = True
                cmdContinue.BackColor = System.Drawing.SystemColors.Control
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try

    End Sub

    Private Sub cmdDisclaimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisclaimer.Click
        ' Same flag pattern as cmdList_Click: cleared while this form gives way to another, then
        ' set back.
        closingFlag = False
        frmAbout.Show()
        Me.Hide()
        closingFlag = True
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Application.Exit()
    End Sub

    Private Sub cmdGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGeneral.Click
        ' Does nothing, with no message, until a site has been accepted or loaded. cmdHostel and
        ' cmdStafffSummary use the same test.
        If (gCollegeEMIS <> 0 And gCampusEMIS <> 0) Then
            frmPage2.Show()
            Me.Hide()
        End If
    End Sub

    Private Sub cmdHostel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHostel.Click

        If (gCollegeEMIS <> 0 And gCampusEMIS <> 0) Then
            frmHostels.Show()
            Me.Hide()
        End If

    End Sub

    Private Sub cmdList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdList.Click
        ' Close raises FormClosing at once, and with the flag False that handler skips
        ' Application.Exit, so frmSelectCollege stays open. Restoring True means a later close of
        ' this form ends the application.
        closingFlag = False
        frmSelectCollege.Show()
        Close()
        closingFlag = True

    End Sub
    Private Sub cmdStafffSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStafffSummary.Click
        If (gCollegeEMIS <> 0 And gCampusEMIS <> 0) Then
            frmPage4.Show()
            Me.Hide()
        End If
    End Sub

    Private Sub cmdStaff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStaff.Click
        ' Unlike the other navigation buttons, this one has no site check.
        frmSelectEducator.Show()
        Me.Hide()
    End Sub

    Private Sub cboCollege_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCollege.SelectedIndexChanged
        Try
            Dim intSitetype As Short

            ' optHO checked gives site type 1; every other state gives 2, including neither option
            ' being checked.
            If cboCollege.SelectedIndex = -1 Then
                Exit Sub
            ElseIf optHO.Checked = True Then
                intSitetype = 1
            Else
                intSitetype = 2
            End If

            ' The old campuses belong to the previous college, so they are cleared before
            ' refilling.
            cboCampus.Items.Clear()

            rs = New ADODB.Recordset()
            rs.Open("Select campusemisnumber,campusname from lst_college where collegeemisnumber =  " & GetItemData(cboCollege, cboCollege.SelectedIndex) & " and sitetype = " & intSitetype, cn)

            Do While Not rs.EOF
                ' The campus code is kept as item data, which GetItemData reads back in
                ' cboCampus_SelectedIndexChanged.
                cboCampus.Items.Add(New VB6.ListBoxItem(rs.Fields("campusname").Value, rs.Fields("campusemisnumber").Value))
                rs.MoveNext()
            Loop
            rs.Close()


        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try

    End Sub

    Private Sub cboCollege_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCollege.DropDown
        ' Clears the codes shown for a previous pick, so they cannot be mistaken for the college
        ' about to be chosen.
        txtCamEmis.Text = ""
        txtColEmis.Text = ""

    End Sub

    Private Sub cboCollege_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCollege.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = 0
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub cboProvince_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProvince.SelectedIndexChanged
        Try
            Dim intSitetype As Short
            ' Site type 0 means neither option is checked. The user is then asked to choose one,
            ' and no colleges are loaded.
            If optHO.Checked = True Then
                intSitetype = 1
            ElseIf optCampus.Checked = True Then
                intSitetype = 2
            Else
                intSitetype = 0

            End If

            If intSitetype = 0 Then
                UserMessage("Please indicate if you are a central office or campus site")
            ElseIf cboProvince.SelectedIndex = -1 Then
                Exit Sub
            Else
                cboCollege.Items.Clear()

                rs = New ADODB.Recordset()
                ' DISTINCT is needed because lst_college holds one row per campus, so a college
                ' with three campuses would otherwise appear three times.
                rs.Open("Select distinct collegeemisnumber,collegename from lst_college where sitetype = " & intSitetype & " and provinceCD = " & GetItemData(cboProvince, cboProvince.SelectedIndex), cn)

                Do While Not rs.EOF
                    cboCollege.Items.Add(New VB6.ListBoxItem(rs.Fields("collegename").Value, rs.Fields("collegeemisnumber").Value))
                    rs.MoveNext()
                Loop
                ' generalFlag is reset on each new province list; cboProvince_Click does not reset
                ' it.
                generalFlag = False
                rs.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try

    End Sub

    Private Sub cboProvince_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProvince.DropDown
        ' The campus list is not cleared here; cboCollege_SelectedIndexChanged clears it on the
        ' next college pick.
        cboCollege.Items.Clear()
        cboCollege.Text = ""
        txtCamEmis.Text = ""
        txtColEmis.Text = ""

    End Sub

    Private Sub cboProvince_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboProvince.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = 0
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Checks run college, province, site type, and each failure overwrites the message, so only
    ''' the last failing check is shown. For example, an empty province with no option checked shows
    ''' the site-type message. Focus always goes to cboCollege.
    ''' </summary>
    Private Function Validation() As Boolean
        Dim strMessage As String = ""
        Dim ctlFocus As New Control()
        Dim blnIsValid As Boolean = True

        If cboCollege.Text IsNot Nothing AndAlso String.IsNullOrEmpty(cboCollege.Text) Then
            strMessage = "Please select your college or campus name."
            ctlFocus = cboCollege
            blnIsValid = False
        End If

        If cboProvince.Text = "" Then
            strMessage = "Please select your province."
            ctlFocus = cboCollege
            blnIsValid = False
        End If

        If optCampus.Checked = False And optHO.Checked = False Then
            strMessage = "Please indicate your site as the central office or a campus."
            ctlFocus = cboCollege
            blnIsValid = False
        End If

        If Not blnIsValid Then
            UserMessage(strMessage)
            ctlFocus.Focus()
        End If

        Return blnIsValid

    End Function

    Private Sub LoadProvinces()
        Try
            rs = New ADODB.Recordset
            ' Only province codes below 10 are listed, sorted by name, each with its code as item
            ' data. Items are appended without clearing, so this is called only once, from Load.
            rs.Open("Select provinceCD,province from lst_province where provincecd <10 order by province", cn)

            While Not rs.EOF
                cboProvince.Items.Add(New VB6.ListBoxItem(rs.Fields("province").Value, rs.Fields("provincecd").Value))
                rs.MoveNext()
            End While

            rs.Close()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try


    End Sub

    Private Sub optCampus_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCampus.CheckedChanged
        ' CheckedChanged fires both for the option being unchecked and for the one being checked.
        ' This test acts only on the newly checked one.
        If sender.Checked Then
            ' College and campus lists were filtered by the old site type, so outside Edit mode
            ' every selection is reset. GroupBox5 is re-enabled only by Load or cmdContinue_Click.
            If m_Editmode <> "Edit" Then


                cboProvince.Text = ""
                cboCollege.Text = ""
                txtCamEmis.Text = ""
                txtColEmis.Text = ""
                cboCollege.Items.Clear()
                cboCampus.Items.Clear()
                cboCampus.Text = ""
            End If
        End If

    End Sub

    Private Sub optHO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optHO.CheckedChanged
        If sender.Checked Then
            If m_Editmode <> "Edit" Then
                cboProvince.Text = ""
                cboCollege.Text = ""
                txtCamEmis.Text = ""
                txtColEmis.Text = ""
                cboCollege.Items.Clear()
                cboCampus.Items.Clear()
                cboCampus.Text = ""

                ' A central office has no student section, matching the rule in Load and
                ' cmdContinue_Click.
                GroupBox5.Enabled = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Reads the stored site for both global codes, joined to lst_Province for the province name.
    ''' The fields are filled by setting Text rather than by selecting list items.
    ''' </summary>
    Private Sub GetSite()
        Try
            rs = New ADODB.Recordset
            rs.Open("SELECT tbl_GeneralInformation.CollegeEmisNumber, tbl_GeneralInformation.CampusEmisNumber, " _
            & "tbl_GeneralInformation.CollegeName, tbl_GeneralInformation.CampusName, tbl_GeneralInformation.SiteType, " _
            & "lst_Province.Province FROM tbl_GeneralInformation INNER JOIN lst_Province ON " _
            & "tbl_GeneralInformation.ProvinceCD = lst_Province.ProvinceCD " _
            & "WHERE tbl_GeneralInformation.CollegeEmisNumber= " & gCollegeEMIS & "  AND tbl_GeneralInformation.CampusEmisNumber = " & gCampusEMIS, cn)
            If Not rs.EOF Then
                GroupBox1.Text = rs.Fields("Collegename").Value
                txtColEmis.Text = rs.Fields("collegeEMisnumber").Value
                txtCamEmis.Text = rs.Fields("campusemisnumber").Value
                cboCollege.Text = rs.Fields("collegename").Value
                cboCampus.Text = rs.Fields("Campusname").Value

                ' Site type 1 means central office; any other stored value selects campus.
                If rs.Fields("sitetype").Value = 1 Then
                    optHO.Checked = True
                Else
                    optCampus.Checked = True
                End If

                ' Assigned after the option, because the option handler clears cboProvince.Text
                ' outside Edit mode and would otherwise blank it.
                cboProvince.Text = rs.Fields("province").Value
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try


    End Sub
    ''' <summary>
    ''' Runs the same lookup as cboProvince_SelectedIndexChanged but leaves generalFlag alone; the
    ''' two queries must be kept in step.
    ''' </summary>
    Private Sub cboProvince_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProvince.Click
        Try
            Dim intSitetype As Short
            If optHO.Checked = True Then
                intSitetype = 1
            ElseIf optCampus.Checked = True Then
                intSitetype = 2
            Else
                intSitetype = 0

            End If

            If intSitetype = 0 Then
                UserMessage("Please indicate if you are a central office or campus site")
            ElseIf cboProvince.SelectedIndex = -1 Then
                Exit Sub
            Else
                cboCollege.Items.Clear()

                rs = New ADODB.Recordset()
                rs.Open("Select distinct collegeemisnumber,collegename from lst_college where sitetype = " & intSitetype & " and provinceCD = " & GetItemData(cboProvince, cboProvince.SelectedIndex), cn)

                Do While Not rs.EOF
                    cboCollege.Items.Add(New VB6.ListBoxItem(rs.Fields("collegename").Value, rs.Fields("collegeemisnumber").Value))
                    rs.MoveNext()
                Loop
                rs.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try
    End Sub

    Private Sub cmdLearner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLearner15.Click, cmdLearner14.Click, cmdLearner13.Click, cmdLearner12.Click, cmdLearner11.Click, cmdLearner10.Click, cmdLearner9.Click, cmdLearner8.Click, cmdLearner7.Click, cmdLearner6.Click, cmdLearner5.Click, cmdLearner4.Click, cmdLearner3.Click, cmdLearner2.Click, cmdLearner1.Click, cmdLearner.Click
        ' Select Case True takes the first branch whose sender is the clicked button, matching by
        ' identity across all 16 learner buttons. None of them checks for a selected site.
        Select Case True
            Case sender Is cmdLearner
                frmPage4.Show()
                Me.Hide()
            Case sender Is cmdLearner1
                frmPage8.Show()
                Me.Hide()
            Case sender Is cmdLearner2
                frmPage12_2.Show()
                Me.Hide()
            Case sender Is cmdLearner3
                frmStudentTotal.Show()
                Me.Hide()
            Case sender Is cmdLearner4
                frmPage9.Show()
                Me.Hide()
            Case sender Is cmdLearner5
                frmPage9_10.Show()
                Me.Hide()
            Case sender Is cmdLearner6
                frmPage3.Show()
                Me.Hide()
            Case sender Is cmdLearner7
                frmPage9_1.Show()
                Me.Hide()
            Case sender Is cmdLearner8
                frmPage9_10_1.Show()
                Me.Hide()
            Case sender Is cmdLearner9
                frmPage5.Show()
                Me.Hide()
            Case sender Is cmdLearner10
                frmOtherProgrammes.Show()
                Me.Hide()
            Case sender Is cmdLearner11
                frmPage14.Show()
                Me.Hide()
            Case sender Is cmdLearner12
                frmPage6_1.Show()
                Me.Hide()
            Case sender Is cmdLearner13
                frmPage12_1.Show()
                Me.Hide()
            Case sender Is cmdLearner14
                frmPage13.Show()
                Me.Hide()
            Case sender Is cmdLearner15
                frmAnnexure2.Show()
                Me.Hide()
        End Select
    End Sub

    Private Sub cmdPrintSurvey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintSurvey.Click
        ' Val turns blank codes into 0. Every page below then reads these globals, so they must be
        ' set before any page loads.
        gCampusEMIS = Val(txtCamEmis.Text)
        gCollegeEMIS = Val(txtColEmis.Text)

        ' Each Load handler is called directly, with no sender or event data, so the page reads
        ' its data for this site without being shown. The page is then printed. The call order
        ' sets the print order.
        frmPage2.frmPage2_Load(Nothing, Nothing)
        frmPage2.PrintAll(2)

        frmHostels.frmHostels_Load(Nothing, Nothing)
        frmHostels.PrintAll(2)

        frmPage4.frmPage4_Load(Nothing, Nothing)
        ' frmPage4.PrintAll is the only call made without an argument.
        frmPage4.PrintAll()

        frmStudentTotal.frmStudentTotal_Load(Nothing, Nothing)
        frmStudentTotal.PrintAll(2)

        frmPage3.frmPage3_Load(Nothing, Nothing)
        frmPage3.PrintAll(2)

        frmPage5.frmPage5_Load(Nothing, Nothing)
        frmPage5.PrintAll(2)

        frmPage6_1.frmPage6_1_Load(Nothing, Nothing)
        frmPage6_1.PrintAll(2)

        frmPage8.frmPage8_Load(Nothing, Nothing)
        frmPage8.PrintAll(2)


        frmPage9.frmPage9_Load(Nothing, Nothing)
        frmPage9.PrintAll(2)

        frmPage9_1.frmPage9_1_Load(Nothing, Nothing)
        frmPage9_1.PrintAll(2)

        frmPage12_1.frmPage12_1_Load(Nothing, Nothing)
        frmPage12_1.PrintAll(2)

        frmPage12_2.frmPage12_2_Load(Nothing, Nothing)
        frmPage12_2.PrintAll(2)

        frmPage9_10.frmPage9_10_Load(Nothing, Nothing)
        frmPage9_10.PrintAll(2)

        frmPage9_10_1.frmPage9_10_1_Load(Nothing, Nothing)
        frmPage9_10_1.PrintAll(2)

        frmPage14.frmPage14_Load(Nothing, Nothing)
        frmPage14.PrintAll(2)

        frmPage13.frmPage13_Load(Nothing, Nothing)
        frmPage13.PrintAll(2)

    End Sub

    Private Sub frmMainMenu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The flag is True except briefly inside cmdList_Click and cmdDisclaimer_Click, so closing
        ' this form normally ends the whole application.
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub
End Class
