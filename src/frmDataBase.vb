''' <summary>
''' New database screen, opened by frmSelectDatabase's Continue when "new" is checked. It copies the
''' template TvetAnnualPRIRIFEN.mdb beside the program to Data&lt;gYear&gt;\&lt;name&gt;.mdb, the folder
''' that LoadDatabaseNames lists, and carries on with it as with an existing database.
''' </summary>
Public Class frmDataBase

    Private Sub cmdCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreate.Click
        Dim vname As String = Trim(txtName.Text)
        Dim vfolder As String = My.Application.Info.DirectoryPath & "\Data" & gYear.ToString()
        Try
            If vname = "" Or vname.IndexOfAny(IO.Path.GetInvalidFileNameChars()) >= 0 Or vname.Contains(".") Then
                UserMessage("Please enter a name for the new database, without dots or any of the characters \ / : * ? "" < > |")
                Exit Sub
            End If
            If IO.File.Exists(vfolder & "\" & vname & ".mdb") Then
                UserMessage("A database called " & vname & " already exists. Please choose another name, or open it as an existing database.")
                Exit Sub
            End If

            IO.Directory.CreateDirectory(vfolder)
            IO.File.Copy(My.Application.Info.DirectoryPath & "\TvetAnnualPRIRIFEN.mdb", vfolder & "\" & vname & ".mdb")
            vdatabase = vname
            vpath = vfolder & "\" & vname & ".mdb"
            OpenCon()

            closingFlag = False
            frmSelectCollege.Show()
            frmSelectDatabase.Hide()
            Me.Close()
            closingFlag = True
        Catch ex As Exception
            ErrorMessage("frmDataBase", Err.Description, "Create", Err.Number)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
