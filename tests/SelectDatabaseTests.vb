Imports System.IO

''' <summary>The Select Database screen, a new database and About.</summary>
Public Class SelectDatabaseTests
    ''' <summary>
    ''' Data2015 matches the gYear of 2015 set below; the screen is expected to make and read this
    ''' folder.
    ''' </summary>
    Private ReadOnly DataFolder As String = Path.Combine(Survey.ProgramFolder, "Data2015")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts without Data2015, with gYear
    ''' at 2015 and with closingFlag cleared.
    ''' </summary>
    Public Sub New()
        If Directory.Exists(DataFolder) Then Directory.Delete(DataFolder, True)
        modGeneral.gYear = 2015
        modGeneral.closingFlag = False
    End Sub

    <Fact>
    Public Sub TheDataFolderIsMadeAndItsDatabasesAreListedByName()
        Dim listed As String() = Nothing
        UI.Run(Sub()
                   Forms.frmSelectDatabase.Show()
                   ' Showing the screen makes the data folder when it is missing.
                   Assert.True(Directory.Exists(DataFolder))
                   Forms.frmSelectDatabase.Close()
                   File.Copy(Path.Combine(Survey.ProgramFolder, "TvetAnnualPRIRIFEN.mdb"), Path.Combine(DataFolder, "College A.mdb"))
                   File.WriteAllText(Path.Combine(DataFolder, "notes.txt"), "")
                   ' After Close, Forms gives a fresh screen, which reads the folder again.
                   Forms.frmSelectDatabase.Show()
                   ' Only College A is listed: the .mdb is shown by name without its extension,
                   ' and notes.txt is left out.
                   listed = Forms.frmSelectDatabase.lstFiles.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
               End Sub)
        Assert.Equal(New String() {"College A"}, listed)
    End Sub

    <Fact>
    Public Sub AListedDatabaseOpensSelectCollege()
        File.Copy(Path.Combine(Survey.ProgramFolder, "TvetAnnualPRIRIFEN.mdb"), Path.Combine(Directory.CreateDirectory(DataFolder).FullName, "College A.mdb"))
        UI.Run(Sub()
                   Dim screen = Forms.frmSelectDatabase
                   screen.Show()
                   screen.chkExisting.Checked = True
                   screen.lstFiles.SelectedIndex = 0
                   screen.cmdContinue.PerformClick()
                   Assert.Equal(New String() {"frmSelectCollege"}, Survey.Shown())
               End Sub)
        ' vpath joins the folder and the file name with a backslash.
        Assert.EndsWith("Data2015\College A.mdb", ModDatabaseConnection.vpath)
    End Sub

    <Fact>
    Public Sub NothingChosenOrAFileThatIsNotASurveyIsRefused()
        Dim missing As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".mdb")
        UI.Run(Sub()
                   Dim screen = Forms.frmSelectDatabase
                   screen.Show()
                   File.Copy(Path.Combine(Survey.ProgramFolder, "TvetAnnualPRIRIFEN.mdb"), Path.Combine(DataFolder, "College A.mdb"))
                   ' The file is copied after the screen was shown, so its name is added to the
                   ' list by hand; no item is selected.
                   screen.lstFiles.Items.Add("College A")
                   screen.chkExisting.Checked = True
                   ModDatabaseConnection.vdatabase = Nothing
                   screen.txtpath.Text = ""
                   screen.cmdContinue.PerformClick()
                   Assert.Contains("User Message: Please select a database.", UI.Messages)
                   screen.txtpath.Text = missing
                   screen.cmdContinue.PerformClick()
                   Assert.Equal(New String() {"frmSelectDatabase"}, Survey.Shown())
               End Sub)
        Assert.Contains("User Message: The database you have selected is not an TVET database or it no longer exists.", UI.Messages)
        Assert.False(File.Exists(missing))
    End Sub

    <Fact>
    Public Sub ANetworkPathIsOpenedAndShownAtTheNextStart()
        Dim file As String = Survey.NewDatabase()
        IO.File.Copy(file, Path.Combine(Directory.CreateDirectory(DataFolder).FullName, "College A.mdb"))
        Dim remembered As String = Nothing
        UI.Run(Sub()
                   Dim screen = Forms.frmSelectDatabase
                   screen.Show()
                   screen.chkExisting.CheckState = CheckState.Checked
                   screen.lstFiles.SelectedIndex = 0
                   ' Ticking Network enables the path box. The path typed there is opened and is
                   ' shown again the next time the screen opens.
                   screen.chNetwork.CheckState = CheckState.Checked
                   Assert.True(screen.txtpath.Enabled)
                   screen.txtpath.Text = file
                   screen.cmdContinue.PerformClick()
                   Assert.Equal(New String() {"frmSelectCollege"}, Survey.Shown())
                   screen.Close()
                   Forms.frmSelectDatabase.Show()
                   remembered = Forms.frmSelectDatabase.txtpath.Text
               End Sub)
        Assert.Equal(file, remembered)
    End Sub

    <Fact>
    Public Sub ANewDatabaseIsMadeFromTheTemplateAndOpened()
        UI.Run(Sub()
                   Dim screen = Forms.frmSelectDatabase
                   screen.Show()
                   screen.chkNew.Checked = True
                   ' Continue with New ticked opens frmDataBase, where a name and Create make the
                   ' database and go on to frmSelectCollege.
                   screen.cmdContinue.PerformClick()
                   Forms.frmDataBase.txtName.Text = "New College"
                   Forms.frmDataBase.cmdCreate.PerformClick()
                   Assert.Equal(New String() {"frmSelectCollege"}, Survey.Shown())
                   screen.Close()
                   Forms.frmSelectDatabase.Show()
                   ' The new database then appears in the list under the name given.
                   Assert.Contains("New College", Forms.frmSelectDatabase.lstFiles.Items.Cast(Of Object).Select(Function(i) i.ToString()))
               End Sub)
        Assert.Equal(2L, Survey.Scalar("select count(*) from tbl_GeneralInformation"))
    End Sub

    <Fact>
    Public Sub AboutAndDisclaimerGoBackToTheScreenThatOpenedThem()
        Survey.CampusSite()
        UI.Run(Sub()
                   Forms.frmSelectDatabase.Show()
                   Forms.frmSelectDatabase.cmdAbout.PerformClick()
                   Assert.Equal(New String() {"frmAbout"}, Survey.Shown())
                   Forms.frmAbout.cmdClose.PerformClick()
                   Assert.Equal(New String() {"frmSelectDatabase"}, Survey.Shown())
                   Forms.frmSelectDatabase.Hide()
                   Forms.frmMainMenu.EditMode = "Edit"
                   Forms.frmMainMenu.Show()
                   Forms.frmMainMenu.cmdDisclaimer.PerformClick()
                   ' The main menu's Disclaimer also opens frmAbout, and Close then returns to the
                   ' menu instead.
                   Assert.Equal(New String() {"frmAbout"}, Survey.Shown())
                   Forms.frmAbout.cmdClose.PerformClick()
                   Assert.Equal(New String() {"frmMainMenu"}, Survey.Shown())
               End Sub)
    End Sub
End Class
