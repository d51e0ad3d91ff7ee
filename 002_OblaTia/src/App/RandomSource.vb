' Pairs a cryptographic random-number provider with a byte count. Both values are checked once in
' the constructor and then exposed read-only.
Namespace App
Friend Class RandomSource
    Private _provider As Security.Cryptography.RNGCryptoServiceProvider
    Private _byteCount As Integer
    Friend Sub New(ByVal rngProvider As Security.Cryptography.RNGCryptoServiceProvider, ByVal count As Integer)
        If rngProvider Is Nothing Then Throw New ArgumentNullException(StringTable.B(55008))
        ' A count of zero or less is rejected, so ByteCount is always at least 1 for any
        ' constructed instance.
        If count < 1 Then Throw New ArgumentException(StringTable.B(55021), StringTable.B(55088))
        Me._provider = rngProvider
        Me._byteCount = count
    End Sub
    Friend ReadOnly Property Provider() As Security.Cryptography.RNGCryptoServiceProvider
        Get
            Return Me._provider
        End Get
    End Property
    Friend ReadOnly Property ByteCount() As Integer
        Get
            Return Me._byteCount
        End Get
    End Property
End Class
End Namespace
