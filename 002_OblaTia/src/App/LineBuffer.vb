' Collects strings as UTF-8 bytes in a memory stream, with the marker bytes written after each
' one, and returns everything written as one array. WriteLine appends to the stream. GetContents
' takes its snapshot once and then keeps returning it, so later writes are not seen unless
' SetContents replaces the cached array.
Imports System.IO
Imports System.Text

Namespace App
Class LineBuffer


    'Reuse a buffer for converting. UTF-8 never needs more than 4 bytes per char, and most chars need 1.
    Friend Memory As New MemoryStream
    Friend CachedBytes As Byte()
    Friend ScratchBuffer(199) As Byte

    Private Shared MarkerBytes As Byte() = Encoding.UTF8.GetBytes(CodecHelper.StandardMarker)
    Private Shared EmptyValueBytes As Byte() = Encoding.UTF8.GetBytes(StringTable.B(54540))

    Friend Sub WriteLine(ByVal value As String)

        ' Nothing writes only the marker, while an empty string writes EmptyValueBytes before the
        ' marker.
        If value Is Nothing Then
            Memory.Write(MarkerBytes, 0, MarkerBytes.Length)
        ElseIf value.Length = 0 Then
            Memory.Write(EmptyValueBytes, 0, EmptyValueBytes.Length)
            Memory.Write(MarkerBytes, 0, MarkerBytes.Length)
        Else
            ' A one-character value equal to the table entry used for EmptyValueBytes is swapped
            ' for entry 54543 before encoding.
            If value.Length = 1 AndAlso value = StringTable.B(54540) Then
                value = StringTable.B(54543)
            End If

            value = CodecHelper.NormalizeMarkers(value)

            Dim byteCount As Integer = Encoding.UTF8.GetByteCount(value)
            If byteCount > ScratchBuffer.Length Then
                ' The buffer grows to the larger of the needed size and double its current size.
                ' For example, a 250-byte value with a 200-byte buffer gives 400 bytes.
                ScratchBuffer = New Byte(Math.Max(byteCount, ScratchBuffer.Length * 2) - 1) {}
            End If

            Dim written As Integer = Encoding.UTF8.GetBytes(value, 0, value.Length, ScratchBuffer, 0)
            Memory.Write(ScratchBuffer, 0, written)
            Memory.Write(MarkerBytes, 0, MarkerBytes.Length)
        End If
    End Sub

    Friend Function GetContents() As Byte()
        If Not CachedBytes Is Nothing Then Return CachedBytes
        ' Returns Nothing rather than an empty array if nothing has been written yet.
        If Memory.Position = 0 Then Return Nothing
        CachedBytes = Memory.ToArray()
        Return CachedBytes
    End Function
    Friend Sub SetContents(ByVal contents As Byte())
        CachedBytes = contents
    End Sub

End Class
End Namespace
