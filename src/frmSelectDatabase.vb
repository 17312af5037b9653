' Lets the user pick the survey database in one of three ways: create a new one, choose one listed
' from the year's data folder, or give a network path typed or browsed. Loading fills the list
' from the Data folder named with gYear, restores the last saved path from the registry, starts
' the update check and removes localisation folders. The three check boxes act as exclusive
' options, each handler unchecking the other two. Continue tests the chosen file by querying a
' known table over the shared connection, stores the path in the registry and opens the college
' form. The shared closingFlag is cleared around form switches so that closing exits the
' application only when it is True.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports SolveVia.ModDatabaseConnection
Public Class frmSelectDatabase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' File system objects used only by LoadDatabaseNames to find the .mdb files.
    ''' </summary>
    Dim fso As Scripting.FileSystemObject
    Dim vfolder As Scripting.Folder
    Dim nfolder As Scripting.Folder
    Dim vfile As Scripting.File
    Dim vcount As Short
    Dim vname As String
    ''' <summary>
    ''' Path written to the registry by saveregistry; cleared at the start of every Continue.
    ''' </summary>
    Dim dbpath As String

    ''' <summary>
    ''' Names are loaded before the list is disabled, and GetRegistry puts the last saved path into
    ''' txtpath.
    ''' </summary>
    Private Sub frmSelectDatabase_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        LoadDatabaseNames()
        GetRegistry()
        CheckForUpdate()
        DeleteLanguageFolders()
        lstFiles.Enabled = False
    End Sub

    Private Sub chkExisting_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExisting.CheckStateChanged


        ' Checking Existing clears the typed path so that only a list selection is used.
        If chkExisting.CheckState = CheckState.Checked Then
            cmdContinue.BackColor = Color.Yellow
            chkNew.CheckState = CheckState.Unchecked
            chNetwork.CheckState = CheckState.Unchecked
            lstFiles.Enabled = True
            txtpath.Enabled = False
            txtpath.Text = ""
            ' Unchecking here raises this handler again with Unchecked, which disables the list
            ' and re-enables the path box.
            If lstFiles.Items.Count = 0 Then
                UserMessage("You have no existing databases on this computer.")
                chkExisting.CheckState = CheckState.Unchecked
            End If
        ElseIf chkExisting.CheckState = CheckState.Unchecked Then
            lstFiles.Enabled = False
            txtpath.Enabled = True
        End If

    End Sub

    Private Sub CheckForUpdate()
        AutoUpdaterDotNET.AutoUpdater.Start("https://updates.survey.example/Downloads/TVETPublicSurvey.xml")
    End Sub

    Private Sub DeleteLanguageFolders()
        ' Each name starts with a backslash because it is appended directly to
        ' Application.StartupPath.
        Dim myListOfDirectories As New List(Of String)(New String() {"\da", "\de", "\es", "\fr", "\it-IT", "\nl", "\pl", "\ru", "\sv"})
        Dim DirectoriesPaths As String = String.Empty

        For Each myFolder As String In myListOfDirectories
            DirectoriesPaths = Application.StartupPath & myFolder
            If IO.Directory.Exists(DirectoriesPaths) = True Then
                ' A folder that cannot be deleted is reported, and the loop goes on with the
                ' remaining names.
                Try
                    IO.Directory.Delete(DirectoriesPaths, True)
                Catch ex As Exception
                    ErrorMessage("frmSelectDatabase", Err.Description, "Continue", Err.Number)
                End Try
            End If
        Next
    End Sub

    Private Sub chkNew_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNew.CheckStateChanged


        If chkNew.CheckState = CheckState.Checked Then
            cmdContinue.BackColor = Color.Yellow
            cmdContinue.Focus()
            chkExisting.CheckState = CheckState.Unchecked
            chNetwork.CheckState = CheckState.Unchecked
            ' Clears any list selection and disables the list, so CheckHighlighted finds nothing
            ' selected.
            ResetList()
        Else
            If chkNew.CheckState = CheckState.Unchecked Then
                cmdContinue.BackColor = Color.Yellow
            End If
        End If

    End Sub

    Private Sub chNetwork_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chNetwork.CheckStateChanged


        If chNetwork.CheckState = CheckState.Checked Then
            cmdContinue.BackColor = Color.Yellow
            cmdContinue.Focus()
            chkExisting.CheckState = CheckState.Unchecked
            chkNew.CheckState = CheckState.Unchecked
            txtpath.Enabled = True
            ResetList()
        Else
            If chNetwork.CheckState = CheckState.Unchecked Then
                cmdContinue.BackColor = Color.Yellow
                txtpath.Enabled = False
            End If
        End If

    End Sub

    Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbout.Click
        ' Cleared while switching forms and set back to True afterwards, so FormClosing exits the
        ' application only outside the switch.
        closingFlag = False
        disclaimer = True

        frmAbout.Show()
        Me.Hide()
        closingFlag = True

    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        Try

            cd1Open = New OpenFileDialog
            cd1Open.Filter = "Database Files (*.mdb)|*.mdb"

            cd1Open.FilterIndex = 2
            cd1Open.ShowDialog()
            ' Cancelling the dialog gives an empty FileName, so no test runs and the path box is
            ' left empty.
            vpath = cd1Open.FileName
            txtpath.Text = cd1Open.FileName
            If txtpath.Text Is Nothing Or Not String.IsNullOrEmpty(txtpath.Text) Then
                If Not Testdatabase() Then
                    UserMessage("The database you have selected is not the correct database.")
                    txtpath.Text = ""
                    vpath = ""
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
    End Sub

    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinue.Click

        Dim rs As ADODB.Recordset

        Try
            dbpath = ""
            rs = New ADODB.Recordset

            ' A new database hands over to frmDataBase and returns without saving to the registry
            ' or hiding this form.
            If chkNew.CheckState = CheckState.Checked Then
                frmDataBase.Show()
                Exit Sub
            ElseIf chkExisting.CheckState = CheckState.Checked Then

                ' With nothing selected in the list, the typed path is used instead, unless it is
                ' empty.
                If Not CheckHighlighted() Then
                    If Not txtpath.Text Is Nothing And String.IsNullOrEmpty(txtpath.Text) Then
                        UserMessage("Please select a database.")
                        Exit Sub
                    Else
                        vpath = txtpath.Text
                        dbpath = txtpath.Text
                    End If

                End If
                ' The path opened, from the list or typed, is the one remembered.
                dbpath = vpath


                ' Testdatabase reopens the connection itself and queries the chosen file through
                ' it.
                OpenCon()
                If Not Testdatabase() Then
                    UserMessage("The database you have selected is not an TVET database or it no longer exists.")
                    vpath = ""
                    Exit Sub
                End If

                ' After showing the college form, execution still continues to the shared check
                ' below, which saves the path and shows the same form again.
                closingFlag = False
                frmSelectCollege.Show()
                Me.Hide()
                closingFlag = True

            ElseIf chNetwork.CheckState = CheckState.Checked Then
                ' A network path is taken as typed and is not tested before it is saved.
                vpath = txtpath.Text
                dbpath = txtpath.Text

            End If


            ' Shared by the Existing and Network branches; with no option checked, vpath keeps
            ' whatever value it had before.
            If vpath Is Nothing Or String.IsNullOrEmpty(vpath) Then
                UserMessage("Please select a database to continue.")
                Exit Sub
            End If
            closingFlag = False
            saveregistry()
            frmSelectCollege.Show()
            Me.Hide()
            closingFlag = True

        Catch ex As Exception
            ErrorMessage("frmSelectDatabase", Err.Description, "Continue", Err.Number)

        End Try
    End Sub

    ''' <summary>
    ''' Sets the shared vdatabase and vpath from the selected list item, building a path such as the
    ''' Data folder for gYear plus "\survey.mdb" for the item "survey".
    ''' </summary>
    Private Function CheckHighlighted() As Boolean
        Dim count As Short
        ' Only a database selected now counts, not one chosen before the options changed.
        vdatabase = Nothing
        For count = 0 To lstFiles.Items.Count - 1

            If lstFiles.GetSelected(count) = True Then
                vdatabase = lstFiles.Text
                vpath = My.Application.Info.DirectoryPath & "\Data" & gYear.ToString() & "\" & vdatabase & ".mdb"
            End If
        Next count

        ' True once a selected item has given vdatabase a value.
        If vdatabase Is Nothing And String.IsNullOrEmpty(vdatabase) Then
            Return False
        Else
            Return True
        End If


    End Function

    ''' <summary>
    ''' Errors do not stop the load, so the list holds whatever names could be read, possibly none.
    ''' </summary>
    Private Sub LoadDatabaseNames()
        On Error Resume Next
        vcount = 0
        Dim vname As String
        fso = New Scripting.FileSystemObject

        vfolder = fso.GetFolder(My.Application.Info.DirectoryPath & "\Data" & gYear.ToString())
        ' When GetFolder fails with error 76, the year folder is created so that later runs find
        ' it.
        If Err.Number = 76 Then
            nfolder = fso.CreateFolder(My.Application.Info.DirectoryPath & "\Data" & gYear.ToString())
        End If

        For Each vfile In vfolder.Files
            vname = vfile.Name
            If Microsoft.VisualBasic.Right(vname, 3) = "mdb" Then
                Dim vpos As Short
                ' For "survey.mdb", InStr gives 7 and Mid keeps the first 6 characters, "survey".
                vpos = InStr(1, vname, ".")
                vname = Microsoft.VisualBasic.Mid(vname, 1, vpos - 1)
                lstFiles.Items.Add((vname))
            End If
        Next vfile

    End Sub

    Private Sub lstFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFiles.SelectedIndexChanged
        GroupBox3.ForeColor = Color.Black

        cmdContinue.BackColor = Color.Yellow
        cmdContinue.Focus()
        ' Stores the selected item's text in the shared vInstitutionName.
        vInstitutionName = GetItemString(lstFiles, lstFiles.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Returns True only if a query on tbl_SETAAccreditation opens over cn; any exception returns
    ''' False and resets the Continue button colour.
    ''' </summary>
    Private Function Testdatabase() As Boolean
        OpenCon()
        Try
            Testdatabase = True

            Dim rs = New ADODB.Recordset
            rs.Open("Select * from tbl_SETAAccreditation", cn)
            rs.Close()

        Catch ex As Exception
            Testdatabase = False
            cmdContinue.BackColor = System.Drawing.SystemColors.Control
        End Try


    End Function

    ''' <summary>
    ''' Deselects every item by index, then disables the list.
    ''' </summary>
    Private Sub ResetList()
        Dim Y As Short

        For Y = 0 To lstFiles.Items.Count - 1
            lstFiles.SetSelected(Y, False)
        Next Y
        lstFiles.Enabled = False

    End Sub

    Private Sub saveregistry()

        SaveSetting("DHETTVETANNUALSURVEY", "Startup", "Database", My.Application.Info.DirectoryPath & "\TvetAnnualPRIRIFEN.mdb")
        ' Both calls write the same key, so only dbpath remains stored and is read back by
        ' GetRegistry on the next start.
        SaveSetting("DHETTVETANNUALSURVEY", "Startup", "Database", dbpath)
    End Sub

    Public Sub GetRegistry()

        ' On first run no value exists, so the path box starts empty.
        txtpath.Text = GetSetting("DHETTVETANNUALSURVEY", "Startup", "Database", "")

    End Sub

    Private Sub frmSelectDatabase_FormClosing_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' False during a form switch, so hiding or closing this form then does not end the
        ' application.
        If closingFlag = True Then
            Application.Exit()
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Application.Exit()
    End Sub




End Class
