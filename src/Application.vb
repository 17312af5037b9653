''' <summary>
''' The forms end the program with Application.Exit, also from their FormClosing handlers while
''' Application.Exit is closing them. .NET ignores such a nested call; Mono's Application.Exit runs
''' it again without end. This class, which the program's Application calls reach first, passes
''' one call at a time on to Windows Forms.
''' </summary>
Friend NotInheritable Class Application
    Private Shared exiting As Boolean

    Public Shared Sub [Exit]()
        If exiting Then Return
        exiting = True
        Try
            System.Windows.Forms.Application.Exit()
        Finally
            exiting = False
        End Try
    End Sub

    Public Shared ReadOnly Property StartupPath As String
        Get
            Return System.Windows.Forms.Application.StartupPath
        End Get
    End Property
End Class
