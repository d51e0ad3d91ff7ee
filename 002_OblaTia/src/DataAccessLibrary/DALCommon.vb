Namespace DataAccessLibrary
    ''' <summary>
    ''' Connection-string parts: the Access one ends where the database file name follows, the SQL
    ''' Server one follows the server and catalog.
    ''' </summary>
    Public NotInheritable Class DALCommon
        Public Const AccessConnectString As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source="
        Public Const SQLConnectString As String = "Integrated Security=SSPI;"
    End Class
End Namespace
