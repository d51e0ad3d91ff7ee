Option Compare Text

Imports System.ComponentModel


Namespace OblaTia

    ''' <summary>
    ''' The DataObject attribute exposes the class to design-time data-source tools. Both adapter
    ''' properties below share one lazily created collection.
    ''' </summary>
    <DataObject()> Public Class EntityBLL

        Private _Adapter As aEntityCollection

#Region "Adapter"
        ''' <summary>
        ''' The collection is created on first access. Later reads through this property or Adapter
        ''' return that same instance.
        ''' </summary>
        Protected ReadOnly Property AdapterSup() As aEntityCollection
            Get
                If _Adapter Is Nothing Then
                    _Adapter = New aEntityCollection()
                End If
                Return _Adapter
            End Get
        End Property


        Protected ReadOnly Property Adapter() As aEntityCollection
            Get
                If _Adapter Is Nothing Then
                    _Adapter = New aEntityCollection()
                End If
                Return _Adapter
            End Get
        End Property
#End Region

        ''' <summary>
        ''' Builds one aEntity from the five arguments and appends it to the given collection.
        ''' Nothing is written to a database here.
        ''' </summary>
        Private Shared Sub InsertNew(ByRef DB As aEntityCollection, ByVal Name As String, ByVal Contact As String, ByVal Email As String, ByVal Type As String, ByVal FirmFile As String)
            Dim C As New aEntity
            C.EntContact = Contact
            C.EntName = Name
            C.EntType = Type
            C.EntEmail = Email
            C.FirmFile = FirmFile
            DB.Add(C)
        End Sub
    End Class

End Namespace
