''' <summary>
''' Holds a closing handler that ends the whole application through Application.Exit.
''' </summary>
Public Class frmProgressBar


    Private Sub frmProgressBar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Application.Exit()
    End Sub
End Class
