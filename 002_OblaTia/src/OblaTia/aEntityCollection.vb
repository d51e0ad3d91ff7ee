Option Compare Text

Namespace OblaTia

Public Class aEntityCollection
    Inherits CollectionBase

    Public Sub Add(ByVal value As aEntity)
        ' Adds a value to the collection
        Dim ind As Integer = List.Add(value)
    End Sub

    Public Sub Remove(ByVal index As Integer)
        ' Don't remove it if it doesn't exist in the collection
        If index > (Count - 1) Or index < 0 Then
            Dim d As DialogResult = MessageBox.Show("Check Collection for Empty Object.  Out of Bounds.")
        Else
            List.RemoveAt(index)
        End If
    End Sub

    Public Sub RemoveItem(ByVal ob As aEntity)
        ' Don't remove if it doesn't exist in collection
        If Not ob Is Nothing Then
            List.Remove(ob)
        End If
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As aEntity
        Get
            ' The Item property is the default property, 
            ' so you can omit its name when accessing elements 
            ' Ex: Dim obj As New HoldingBin
            '     MyCollection(0) ' Same As MyCollection.Item(0)
            ' The Default keyword lets you create default properties
            ' That take parameters (Item, for example).
            Return CType(List.Item(index), aEntity)
        End Get
    End Property


    Public ReadOnly Property GetByFirmFile(ByVal File As String) As aEntityCollection
        Get

            Dim FoldrColl As New aEntityCollection()
            Dim searchByFirmFile As aEntity
            For Each searchByFirmFile In List
                'Compare is data comparison, Like is pattern matching
                If searchByFirmFile.FirmFile = File Then
                    FoldrColl.Add(searchByFirmFile)
                End If
            Next
            Return FoldrColl
        End Get

    End Property

End Class
End Namespace
