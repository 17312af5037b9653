' Stand-in for Microsoft.VisualBasic.Compatibility.VB6, which can't be had here: the list helpers
' the program calls (ListBoxItem, GetItemData, SetItemData, GetItemString) and Support.GetHInstance.
Imports System.Runtime.InteropServices

Namespace Microsoft.VisualBasic.Compatibility.VB6
    ''' <summary>A list entry that shows its text and carries a number, as a VB6 list's ItemData.</summary>
    Public Class ListBoxItem
        Public ItemString As String
        Public ItemData As Integer

        Public Sub New(ByVal ItemString As String, ByVal ItemData As Integer)
            Me.ItemString = ItemString
            Me.ItemData = ItemData
        End Sub

        Public Overrides Function ToString() As String
            Return ItemString
        End Function
    End Class

    <HideModuleName()>
    Public Module Support
        Private Function ItemsOf(ByVal list As Control) As IList
            If TypeOf list Is ComboBox Then Return DirectCast(list, ComboBox).Items
            Return DirectCast(list, ListBox).Items
        End Function

        Public Function GetItemData(ByVal list As Control, ByVal index As Integer) As Integer
            Dim item As ListBoxItem = TryCast(ItemsOf(list)(index), ListBoxItem)
            Return If(item Is Nothing, 0, item.ItemData)
        End Function

        ''' <summary>An entry that is plain text becomes a ListBoxItem with the same text.</summary>
        Public Sub SetItemData(ByVal list As Control, ByVal index As Integer, ByVal itemData As Integer)
            Dim items As IList = ItemsOf(list)
            Dim item As ListBoxItem = TryCast(items(index), ListBoxItem)
            If item Is Nothing Then
                items(index) = New ListBoxItem(Convert.ToString(items(index)), itemData)
            Else
                item.ItemData = itemData
            End If
        End Sub

        ''' <summary>The entry's text; "" for an index outside the list, as for VB6's List(-1).</summary>
        Public Function GetItemString(ByVal list As Control, ByVal index As Integer) As String
            Dim items As IList = ItemsOf(list)
            If index < 0 OrElse index >= items.Count Then Return ""
            Return Convert.ToString(items(index))
        End Function

        Public Function GetHInstance() As IntPtr
            Return Marshal.GetHINSTANCE(GetType(Support).Module)
        End Function
    End Module
End Namespace
