''' <summary>Choosing a stored site, and registering a new one from the main menu.</summary>
Public Class SiteTests
    <Fact>
    Public Sub TheYearsSitesAreListedAndContinueOpensTheChosenOneInEditMode()
        ' The expected rows below show what this setup leaves listed: college 700000001 with its
        ' central office 700000002 and its campus 700000003.
        Survey.CampusSite()
        Dim rows As String = Nothing
        UI.Run(Sub()
                   Dim screen = Forms.frmSelectCollege
                   screen.Show()
                   ' Reads three grid lines of five cells each: for r from 1 to 3 the cells c = 1
                   ' to 5 are joined with commas, and the lines with bars, so an empty third line
                   ' comes out as four commas.
                   rows = String.Join("|", Enumerable.Range(1, 3).Select(Function(r) String.Join(",", Enumerable.Range(1, 5).Select(Function(c) Survey.Cell(screen.gridcollege, c, r)))))
                   ' Cell (1, 2) sits on the second listed line, the campus 700000003, which is
                   ' why txtCamEmis must show that number after Continue.
                   screen.gridcollege.SetActiveCell(1, 2)
                   screen.cmdContinue.PerformClick()
                   Assert.Equal(New String() {"frmMainMenu"}, Survey.Shown())
                   ' Continuing an existing site enables GroupBox3 and leaves GroupBox1 disabled.
                   Assert.True(Forms.frmMainMenu.GroupBox3.Enabled)
                   Assert.False(Forms.frmMainMenu.GroupBox1.Enabled)
                   Assert.Equal("700000003", Forms.frmMainMenu.txtCamEmis.Text)
               End Sub)
        Assert.Equal("Sample TVET College,700000001,Sample TVET College Central Office,700000002,Central Office|" &
                     "Sample TVET College,700000001,Sample Campus,700000003,Campus|,,,,", rows)
        ' The choice is kept in the shared field gCampusEMIS after the UI run ends.
        Assert.Equal(Survey.Campus, modGeneral.gCampusEMIS)
    End Sub

    <Fact>
    Public Sub ContinueWithoutASiteSaysSo()
        Survey.NewDatabase()
        UI.Run(Sub()
                   Forms.frmSelectCollege.Show()
                   ' With no line chosen, Continue only adds a message and leaves the selection
                   ' screen as the one shown.
                   Forms.frmSelectCollege.cmdContinue.PerformClick()
                   Assert.Equal(New String() {"frmSelectCollege"}, Survey.Shown())
                   ' Closing the screen still ends the program.
                   Assert.True(modGeneral.closingFlag)
               End Sub)
        Assert.Contains("User Message: Please select a college or campus to continue", UI.Messages)
    End Sub

    <Fact>
    Public Sub AddModeListsTheLookupsAndContinueRegistersTheSiteOnce()
        Survey.NewDatabase()
        ' Both shared site numbers are zeroed so add mode starts without a site left by an earlier
        ' test.
        modGeneral.gCampusEMIS = 0
        modGeneral.gCollegeEMIS = 0
        Dim colleges As String = Nothing
        UI.Run(Sub()
                   Forms.frmSelectCollege.Show()
                   Forms.frmSelectCollege.cmdAdd.PerformClick()
                   Dim menu = Forms.frmMainMenu
                   Assert.False(menu.GroupBox3.Enabled)
                   ' Continue before a site type is ticked gives this one message and nothing
                   ' else.
                   menu.cmdContinue.PerformClick()
                   Assert.Equal(New String() {"User Message: Please indicate your site as the central office or a campus."}, UI.Messages.ToArray())
                   menu.optCampus.Checked = True
                   ' Picking the province fills cboCollege, captured here and later expected to
                   ' hold only the sample college; picking that college then narrows cboCampus to
                   ' its single campus.
                   menu.cboProvince.SelectedIndex = menu.cboProvince.FindStringExact("Gauteng")
                   colleges = String.Join(",", menu.cboCollege.Items.Cast(Of Object))
                   menu.cboCollege.SelectedIndex = 0
                   Assert.Equal(New String() {"Sample Campus"}, menu.cboCampus.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
                   menu.cboCampus.SelectedIndex = 0
                   Assert.Equal("700000003", menu.txtCamEmis.Text)
                   menu.cmdContinue.PerformClick()
                   ' A successful Continue enables GroupBox3 and GroupBox5.
                   Assert.True(menu.GroupBox3.Enabled)
                   Assert.True(menu.GroupBox5.Enabled)
                   menu.cmdList.PerformClick()
                   Assert.Equal("Sample Campus", Survey.Cell(Forms.frmSelectCollege.gridcollege, 3, 1))
                   ' Registering the same campus again is refused with the 'already exists'
                   ' message, so GroupBox3 stays disabled.
                   Forms.frmSelectCollege.cmdAdd.PerformClick()
                   menu = Forms.frmMainMenu
                   menu.optCampus.Checked = True
                   menu.cboProvince.SelectedIndex = menu.cboProvince.FindStringExact("Gauteng")
                   menu.cboCollege.SelectedIndex = 0
                   menu.cboCampus.SelectedIndex = 0
                   menu.cmdContinue.PerformClick()
                   Assert.False(menu.GroupBox3.Enabled)
               End Sub)
        Assert.Equal("Sample TVET College", colleges)
        ' Only the campus row carries survey year 2015 while the central office row 700000002
        ' keeps a null year, so Continue wrote the campus row alone.
        Assert.Equal(2015L, Survey.Scalar("select SurveyYear from tbl_GeneralInformation where CampusEmisNumber = 700000003"))
        Assert.True(IsDBNull(Survey.Scalar("select SurveyYear from tbl_GeneralInformation where CampusEmisNumber = 700000002")))
        Assert.Contains("User Message: The campus or college that you have selected already exists in the database. Return to the institution list and select the institution for editing.", UI.Messages)
        Assert.Equal(Survey.Campus, modGeneral.gCampusEMIS)
    End Sub
End Class
