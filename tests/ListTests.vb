''' <summary>The lists that the screens fill from the lookup tables.</summary>
Public Class ListTests
    <Fact>
    Public Sub TypingInTheQualificationListSelectsTheFirstItemThatStartsWithIt()
        Survey.CampusSite()
        Dim selected As String = Nothing
        Dim dropped As Boolean
        UI.Run(Sub()
                   Dim page = Forms.frmPage12_1
                   page.Show()
                   ' OnKeyPress is protected, so reflection calls it to feed the combo box the
                   ' keys 1, 2 and 3 in turn.
                   Dim press = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   For Each key As Char In "123"
                       press.Invoke(page.cboSelect, New Object() {New KeyPressEventArgs(key)})
                   Next
                   dropped = page.cboSelect.DroppedDown
                   selected = page.cboSelect.SelectedItem.ToString()
                   page.cboSelect.DroppedDown = False
               End Sub)
        Assert.Equal("1234 Sample Occupational Qualification B", selected)
        Assert.True(dropped)
    End Sub

    <Fact>
    Public Sub TheDataSavedBoxShowsWithoutTheWindowsHook()
        ' UI.Messages records each box as its title and its text, joined by ": ".
        UI.Run(Sub() modExtendedMsgBox.DataSaved())
        Assert.Equal(New String() {"Data Saved: Your Information has been Saved."}, UI.Messages.ToArray())
    End Sub
End Class
