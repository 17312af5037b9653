Namespace My
    ' The start: the application framework opens Select Database, the screen every path begins from.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SolveVia.frmSelectDatabase
        End Sub
    End Class
End Namespace
