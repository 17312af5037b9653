' Stand-in for AutoUpdater.NET: the update server can't be had, so Start returns without contacting
' anything.
Namespace AutoUpdaterDotNET
    Public Class AutoUpdater
        Public Shared Sub Start(ByVal appCast As String)
        End Sub
    End Class
End Namespace
