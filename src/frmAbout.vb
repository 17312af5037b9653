''' <summary>
''' About and Disclaimer screen. frmSelectDatabase (About) and frmMainMenu (Disclaimer) hide
''' themselves to open it; the global disclaimer tells which of the two to go back to.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = "TVET ANNUAL Survey " & gYear & vbCrLf & "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmAbout_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If disclaimer Then
            frmSelectDatabase.Show()
        Else
            frmMainMenu.Show()
        End If
    End Sub
End Class
