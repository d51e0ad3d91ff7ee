' Describes display rules and keeps them in a typed list: each CustomDisplay pairs a Master string
' and a PropertyToControl string with its own list of MatchValueList entries. Option Compare Text
' makes the string = tests in RemoveOne and RemoveItem ignore case. Remove reports a bad index in
' a localized message box and returns rather than throwing. The match-based removals drop at most
' one record, and only one whose UpdateItems list is empty.
Option Compare Text
Imports CalLib = System.Windows.Forms.Calendar
Imports App

Namespace OblaTia
    Public Class CustomDisplay
        Private _Master As String
        Private _PropertyToControl As String
        Private _UpdateItems As MatchValueListCollection
        Public Property PropertyToControl() As String
            Get
                Return _PropertyToControl
            End Get
            Set(ByVal value As String)
                _PropertyToControl = value
            End Set
        End Property
        Public Property Master() As String
            Get
                Return _Master
            End Get
            Set(ByVal value As String)
                _Master = value
            End Set
        End Property
        ''' <summary>
        ''' Creates an empty list on first read, or after Nothing was set, so the Count checks in
        ''' RemoveOne and RemoveItem always have a list to read.
        ''' </summary>
        Public Property UpdateItems() As MatchValueListCollection
            Get
                If _UpdateItems Is Nothing Then
                    _UpdateItems = New MatchValueListCollection
                    Dim sts As New MatchValueList

                End If
                Return _UpdateItems
            End Get

            Set(ByVal value As MatchValueListCollection)
                _UpdateItems = value
            End Set
        End Property

    End Class
    Public Class CustomDisplayCollection : Inherits CollectionBase
        Public Sub Add(ByVal Value As CustomDisplay)
            Dim mc As Integer = List.Add(Value)
        End Sub
        Public Sub Remove(ByVal index As Integer)

            ' With Count 3, index 3 or -1 shows message 43635 and leaves the list unchanged.
            If index > Count - 1 Or index < 0 Then
                Dim result As DialogResult
                result = MessageBox.Show(StringTable.LanguageID(43635))
                Exit Sub
            End If

            List.RemoveAt(index)

        End Sub
        Public Sub RemoveOne(ByVal Master As String, ByVal PropertyToControl As String)
            Dim flg As Boolean = False
            Dim cyc As New CustomDisplay
            Dim sc As CustomDisplay
            ' The loop does not stop at a match. When several records share Master and
            ' PropertyToControl and have no update items, cyc ends as the last of them, and only
            ' that one is removed.
            For Each sc In Me
                If Master = sc.Master Then
                    If PropertyToControl = sc.PropertyToControl Then
                        If sc.UpdateItems.Count = 0 Then
                            flg = True
                            cyc = sc
                        End If
                    End If


                End If
            Next
            If flg = True Then
                List.Remove(cyc)
            End If
        End Sub

        Public Sub RemoveItem(ByVal ob As CustomDisplay)
            Dim flg As Boolean = False
            Dim cyc As New CustomDisplay
            Dim sc As CustomDisplay
            ' A Nothing argument does nothing; otherwise the same rule as RemoveOne applies, using
            ' ob's two strings.
            If Not ob Is Nothing Then
                For Each sc In Me
                    If ob.Master = sc.Master Then
                        If ob.PropertyToControl = sc.PropertyToControl Then
                            If sc.UpdateItems.Count = 0 Then
                                flg = True
                                cyc = sc
                            End If
                        End If

                    End If
                Next
                If flg = True Then
                    List.Remove(cyc)
                End If
            End If

        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As CustomDisplay
            Get
                Return DirectCast(List.Item(index), CustomDisplay)
            End Get
        End Property

    End Class
End Namespace
