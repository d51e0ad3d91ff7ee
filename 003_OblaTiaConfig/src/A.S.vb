' Stand-in for the program's hidden string table: the strings stay hidden, so B gives back the
' key's number as text (B(1336) = "1336").
Namespace Global.A
    Public NotInheritable Class S
        Public Shared Function B(ByVal n As Integer) As String
            Return n.ToString()
        End Function
    End Class
End Namespace
