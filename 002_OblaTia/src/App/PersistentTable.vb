' Keeps a table of named values that is read from the calendar state on first demand and written
' back as one byte block. Fetch loads at most once through Load, which takes bytes from LC and
' rebuilds Values by splitting the text into alternating key and value items. Save, Flush and
' Commit all go through Persist, which writes each key and then its value and hands the bytes to
' MC. Changes made to Values reach storage only when one of those methods runs.
Namespace App
Class PersistentTable
    Friend Storage As CalendarState
    Friend Values As Hashtable = New Hashtable
    ''' <summary>
    ''' Load sets this flag itself as well as Fetch. So a direct Load call also stops a later Fetch
    ''' from reloading and replacing Values.
    ''' </summary>
    Private _Fetched As Boolean = False

    Public Sub New(ByVal state As CalendarState)

        Me.Storage = state
    End Sub
    Private Sub Fetch()
        If _Fetched = False Then
            Load()
            _Fetched = True
        End If
    End Sub
    Public Sub Save()
        Dim r As Boolean = Persist()
    End Sub
    Friend Overridable Function Persist() As Boolean
        Dim Bytes() As Byte = Serialize()
        If Bytes Is Nothing Then Bytes = New Byte() {}
        If Bytes IsNot Nothing Then
            Me.Storage.MC(Bytes)
        End If
        Return False
    End Function
    Friend Overridable Sub Load()
        _Fetched = True
        Dim Bytes() As Byte = Me.Storage.LC()
        If Bytes Is Nothing Then Exit Sub
        ' Nothing or an empty block leaves Values as it is, so entries already added in memory
        ' survive a load from empty storage.
        If Bytes.Length <= 0 Then Exit Sub
        Deserialize(Bytes)
    End Sub

    Friend Sub Flush()
        Dim r As Boolean = Persist()
    End Sub

    Friend Sub LoadIfNeeded()
        Me.Fetch()
    End Sub
    Friend Sub Commit()
        Dim r As Boolean = Persist()
    End Sub

    Private Function Serialize() As Byte()
        Dim rs As LineBuffer = New LineBuffer()
        Dim ObjectName As String
        Dim value As Object
        For Each ObjectName In Me.Values.Keys
            rs.WriteLine(ObjectName.ToString())
            value = Me.Values(ObjectName)

            rs.WriteLine(If(value IsNot Nothing, value.ToString(), Nothing))
        Next
        Return rs.GetContents()

    End Function

    Private Sub Deserialize(ByVal Bytes() As Byte)

        Me.Values.Clear()
        If Bytes Is Nothing Then Exit Sub
        Dim s As String
        s = System.Text.Encoding.UTF8.GetString(Bytes, 0, Bytes.Length)

        ' Items alternate key then value, so they are taken two at a time starting at index 0.
        Dim list As ArrayList = ParseEntries(s)
        Dim i As Integer = 0
        While i < list.Count
            Me.Values(list(i)) = list(i + 1)
            i += 2
        End While
    End Sub

    Friend Shared Function ParseEntries(ByVal data As String) As ArrayList
        Dim rv As ArrayList = New ArrayList()
        If data Is Nothing OrElse data.Length = 0 Then
            Return rv
        End If
        Dim index As Integer = 0
        Dim start As Integer = index
        While index < data.Length
            Dim sep As Integer = data.IndexOf("`"c, index)
            If sep = -1 Then
                Dim rest As String = data.Substring(index, data.Length - index)
                rest = CodecHelper.RestoreMarkers(rest)
                rv.Add(rest)
                Exit While
            End If
            ' A separator right after a tilde counts as escaped: index moves past it but start
            ' stays. For "a~`b`c" the first item is "a~`b", which goes through RestoreMarkers, and
            ' then "c".
            If sep > 0 AndAlso data(sep - 1) = "~"c Then
                index = sep + 1
                Continue While
            End If
            ' Two separators in a row, or one at the very start, give an empty item that is stored
            ' as Nothing. For example, "``x" yields Nothing, Nothing, "x".
            If sep = start Then
                rv.Add(Nothing)
            Else
                Dim item As String = data.Substring(start, sep - start)
                item = CodecHelper.RestoreMarkers(item)
                ' A non-empty item equal to table entry 54540 becomes String.Empty, and one equal
                ' to entry 54543 becomes entry 54540's text.
                If item = StringTable.B(54540) Then
                    item = String.Empty
                ElseIf item = StringTable.B(54543) Then
                    item = StringTable.B(54540)
                End If
                rv.Add(item)
            End If
            index = sep + 1
            start = index
        End While
        Return rv
    End Function
End Class
End Namespace
