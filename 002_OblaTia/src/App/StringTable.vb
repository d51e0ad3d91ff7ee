' Stand-in for the program's hidden string table: the strings stay hidden, so each accessor gives
' back the key's number as text (B(17513) = "17513").
Namespace App
    Public NotInheritable Class StringTable
        Public Shared Function B(ByVal key As Integer) As String
            Return key.ToString()
        End Function

        Public Shared Function LanguageID(ByVal key As Integer) As String
            Return key.ToString()
        End Function
    End Class
End Namespace
