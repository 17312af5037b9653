''' <summary>
''' Starts the application object inside UI.Run and starts a 500 ms WinForms timer first. When the
''' timer ticks it stops, records the names of the visible open forms and ends the message loop. The
''' only visible form expected is frmSelectDatabase.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub TheProgramOpensOnSelectDatabase()
        Dim shown As String = Nothing
        UI.Run(Sub()
                   Dim app As New Global.SolveVia.My.MyApplication
                   Dim timer As New Windows.Forms.Timer With {.Interval = 500}
                   AddHandler timer.Tick, Sub()
                                              timer.Stop()
                                              shown = String.Join(",", Windows.Forms.Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Select(Function(f) f.Name))
                                              Windows.Forms.Application.ExitThread()
                                          End Sub
                   timer.Start()
                   app.Run(New String() {})
               End Sub)
        Assert.Equal("frmSelectDatabase", shown)
    End Sub
End Class
