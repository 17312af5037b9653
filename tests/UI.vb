Imports System.Threading

''' <summary>
''' Runs a test's steps on a thread of their own, as the program's one UI thread, bounded in time,
''' and answers the message boxes the program shows there (a WinForms Timer that closes them).
''' </summary>
Public Class UI
    ''' <summary>Each message box shown, as "title: text".</summary>
    Public Shared ReadOnly Messages As New List(Of String)
    ''' <summary>The answer given to a box that asks Yes or No.</summary>
    Public Shared Answer As DialogResult = DialogResult.Yes
    ''' <summary>What is typed into the next input boxes, in turn.</summary>
    Public Shared ReadOnly Inputs As New Queue(Of String)

    Public Shared Sub Run(ByVal steps As Action, Optional ByVal seconds As Integer = 120)
        Dim failure As Exception = Nothing
        Messages.Clear()
        Inputs.Clear()
        Answer = DialogResult.Yes
        Dim worker As New Thread(
            Sub()
                Dim timer As New Windows.Forms.Timer With {.Interval = 150}
                AddHandler timer.Tick, AddressOf CloseMessageBoxes
                timer.Start()
                Try
                    steps()
                Catch ex As Exception
                    failure = ex
                Finally
                    timer.Stop()
                    For Each open As Form In Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
                        open.Dispose()
                    Next
                End Try
            End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        If Not worker.Join(seconds * 1000) Then
            worker.Abort()
            Throw New TimeoutException("The test's steps did not end within " & seconds & " s. Messages: " & String.Join(" | ", Messages))
        End If
        If failure IsNot Nothing Then Throw New Exception(failure.Message & " Messages: " & String.Join(" | ", Messages), failure)
    End Sub

    ''' <summary>Lets the forms of this thread handle what is waiting for them.</summary>
    Public Shared Sub Pump(Optional ByVal times As Integer = 5)
        For i As Integer = 1 To times
            Windows.Forms.Application.DoEvents()
            Thread.Sleep(20)
        Next
    End Sub

    Private Shared Sub CloseMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each open As Form In Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
            If open.GetType() Is GetType(Form) AndAlso open.Modal AndAlso Inputs.Count > 0 Then
                open.Controls.OfType(Of TextBox).First().Text = Inputs.Dequeue()
                open.DialogResult = DialogResult.OK
            End If
            If open.GetType().Name <> "MessageBoxForm" Then
                If open.Modal AndAlso open.Visible Then
                    Messages.Add("Dialog: " & open.Name)
                    open.DialogResult = DialogResult.OK
                End If
                Continue For
            End If
            Dim text As Object = open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(open)
            Messages.Add(open.Text & ": " & Convert.ToString(text))
            Dim buttons As Object = open.GetType().GetField("msgbox_buttons", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(open)
            Dim hasYesNo As Boolean = buttons IsNot Nothing AndAlso CType(buttons, MessageBoxButtons).ToString().StartsWith("YesNo")
            open.DialogResult = If(hasYesNo, Answer, DialogResult.OK)
        Next
    End Sub
End Class
