Namespace OblaTia

Public Class LocalTrackingItemCollection
    Inherits CollectionBase

    Public Sub Add(ByVal value As LocalTrackingItem)
        ' Adds a value to the collection
        List.Add(value)
    End Sub

    Public Sub Remove(ByVal index As Integer)
        ' Don't remove it if it doesn't exist in the collection
        If index > (Count - 1) Or index < 0 Then
            Dim d As DialogResult = MessageBox.Show("Check Collection for Empty Object.  Out of Bounds.")
        Else
            List.RemoveAt(index)
        End If
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As LocalTrackingItem
        Get
            ' The Item property is the default property, 
            ' so you can omit its name when accessing elements 
            ' Ex: Dim obj As New HoldingBin
            '     MyCollection(0) ' Same As MyCollection.Item(0)
            ' The Default keyword lets you create default properties
            ' That take parameters (Item, for example).
            Return CType(List.Item(index), LocalTrackingItem)
        End Get
    End Property
End Class
End Namespace
