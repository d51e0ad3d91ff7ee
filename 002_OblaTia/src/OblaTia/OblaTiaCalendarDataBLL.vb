' Stores calendar items in a Storage table and reads them back, building SQL text for either a Jet
' or a SQL Server database, chosen by a type string read once from the company settings. Each
' public method builds its statement by switching on that string, then passes it to one of two
' private runners. GetByRecord opens a connection from CreateConnection, fills a DataTable and
' maps its rows into a MyCalendarDataCollection. Execute_Non_Query runs writes and reduces any
' outcome to a Boolean. IDs are numeric and unquoted for Jet but quoted text for SQL Server, where
' InsertRecord supplies a new Guid as the key.
Option Compare Text
Imports OblaTia.OblaTia

Namespace OblaTia
''' <summary>
''' One instance serves one database type for its lifetime: every query method branches on
''' OblaTiaType, so a value other than JET or SQLSERVER leaves most statements incomplete.
''' </summary>
Public Class OblaTiaCalendarDataBll
    'Created for database design change from jet to sql server
    '1. 2007-05-04   Add a strType to Store the database type, may use Jet or SqlServer

    Public OblaTiaType As String = ""

    ''' <summary>
    ''' The type is copied from the main form's settings at construction, so a later change to those
    ''' settings does not reach an existing instance.
    ''' </summary>
    Public Sub New()
        OblaTiaType = App.DataAccess.DataHost.MainForm.MyCompanySettings.OblaTiaDatabaseType
    End Sub

    ''' <summary>
    ''' Each call builds a new connection from the current settings; callers open and close it
    ''' themselves.
    ''' </summary>
    Private Function CreateConnection() As OleDb.OleDbConnection
        Dim DBConnection As New OleDb.OleDbConnection
        Dim MySettings As CompanySetup
        MySettings = App.DataAccess.DataHost.MainForm.MyCompanySettings
        'Change the database connecti on per database type
        Select Case OblaTiaType.ToUpper
            Case "JET"
                DBConnection = New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & MySettings.OblatiaDatabaseName)
            Case "SQLSERVER"
                DBConnection = New OleDb.OleDbConnection("Provider=SQLOLEDB;Data Source=" & MySettings.OblaTiaDbServer & ";" & "Initial Catalog=" & MySettings.OblatiaDatabaseName & ";" & "Integrated Security=SSPI;")
            ' For any other type a message box shows the value, and the connection returned has no
            ' connection string.
            Case Else
                MsgBox("Data Base Type : " & OblaTiaType)
        End Select
        ' Only the local reference is cleared; the shared settings object is untouched.
        MySettings = Nothing
        Return DBConnection
    End Function

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, for example
    ''' it's becomes it''s; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        If Value Is Nothing Then
            Return ""
        End If
        Return Value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Val reads only the leading numeric part, so "42" gives "42", "42abc" gives "42" and "abc" or
    ''' an empty string gives "0"; the result is safe to place unquoted in Jet statements.
    ''' </summary>
    Private Function SqlNumber(ByVal Value As String) As String
        Return CStr(Val(Value))
    End Function

    ''' <summary>
    ''' For example the 3rd of January at 14:05 becomes 01/03/yyyy 14:05:00 with the year in four
    ''' digits, so day and month can't swap under a day-first culture.
    ''' </summary>
    Private Function SqlDate(ByVal Value As Date) As String
        ' Month first whatever the current culture, as Jet's # literals and the quoted dates expect.
        Return Value.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Filters on EndDate only, and Between includes both bounds; an item is selected when it ends
    ''' inside the range, whatever its start date.
    ''' </summary>
    Public Function SetWhereByDateRange(ByVal StartDate As Date, ByVal EndDate As Date) As String
        Dim strWhere As String
        strWhere = ""
        Select Case OblaTiaType.ToUpper
            Case "JET"
                strWhere = "WHERE Storage.[EndDate] Between #" & SqlDate(StartDate) & "# And #" & SqlDate(EndDate) & "#"
            Case "SQLSERVER"
                strWhere = "WHERE Storage.[EndDate] Between '" & SqlDate(StartDate) & "' And '" & SqlDate(EndDate) & "'"
        End Select
        Return strWhere
    End Function

    ''' <summary>
    ''' Returns True whenever the statement runs without an exception, including when no row had the
    ''' given ID.
    ''' </summary>
    Public Function DeleteById(ByVal ID As String) As Boolean
        Dim bolReturn As Boolean = False
        Dim strQuery As String
        strQuery = ""
        Select Case OblaTiaType.ToUpper
            Case "JET"
                strQuery = "WITH OWNERACCESS OPTION DELETE * FROM Storage WHERE ID = " & SqlNumber(ID) & ";"
            Case "SQLSERVER"
                strQuery = "DELETE  FROM [Storage] WHERE ID = '" & SqlText(ID) & "';"
        End Select
        Return Execute_Non_Query(strQuery)
    End Function

    ''' <summary>
    ''' The query must return every column BuildMyCalendarDataCollectionFromSQL reads by name.
    ''' Errors while opening or filling are not caught here and reach the caller.
    ''' </summary>
    Private Function GetByRecord(ByVal SqlString As String) As MyCalendarDataCollection
        Dim objCmdSelect As New OleDb.OleDbCommand
        Dim objAdapter As OleDb.OleDbDataAdapter
        Dim objDataTable As DataTable
        Dim rowsAffected As Integer
        Dim colMyCalendarDataCollection As New MyCalendarDataCollection

        Dim objConnection As New OleDb.OleDbConnection
        objConnection = CreateConnection()
        objConnection.Open()
        objCmdSelect.Connection = objConnection
        objAdapter = New OleDb.OleDbDataAdapter
        objDataTable = New DataTable
        objCmdSelect.CommandText = SqlString
        objAdapter.SelectCommand = objCmdSelect
        rowsAffected = objAdapter.Fill(objDataTable)
        colMyCalendarDataCollection = BuildMyCalendarDataCollectionFromSQL(objDataTable)
        objDataTable = Nothing
        objConnection.Close()
        Return colMyCalendarDataCollection
    End Function

    ''' <summary>
    ''' Any exception, from connecting or from the statement, is turned into False; the affected row
    ''' count is not checked.
    ''' </summary>
    Private Function Execute_Non_Query(ByVal sqlQuery As String) As Boolean
        Dim bolReturn As Boolean = False
        Try
            Dim objConnection As New OleDb.OleDbConnection
            Dim objCmdSelect As New OleDb.OleDbCommand
            objConnection = CreateConnection()
            objConnection.Open()
            objCmdSelect.Connection = objConnection
            objCmdSelect.CommandText = sqlQuery
            objCmdSelect.ExecuteNonQuery()
            objConnection.Close()
            bolReturn = True
        Catch excError As Exception
            bolReturn = False
        End Try
        Return bolReturn
    End Function

    Public Function GetByDateRange(ByVal StartDate As Date, ByVal EndDate As Date) As MyCalendarDataCollection
        Dim strQuery As String
        Dim colCalendarDataCollection As New MyCalendarDataCollection
        ' This column list matches the names read in BuildMyCalendarDataCollectionFromSQL;
        ' dropping one makes the mapping fail.
        strQuery = "SELECT Storage.[ID], Storage.[StartDate], Storage.[EndDate], Storage.[ItemText], Storage.[FirmFile], Storage.[Image], Storage.[ImageAllign], Storage.[IsLocked], Storage.[LastLockedBy], Storage.[Pattern], Storage.[PatternColor], Storage.[Color] FROM Storage "
        strQuery = strQuery & SetWhereByDateRange(StartDate, EndDate)
        colCalendarDataCollection = GetByRecord(strQuery)
        Return colCalendarDataCollection
    End Function

    ''' <summary>
    ''' A fresh MyCalendarData is created after each Add, so every collection entry is a separate
    ''' object rather than one instance added repeatedly.
    ''' </summary>
    Private Function BuildMyCalendarDataCollectionFromSQL(ByVal OblaTiaSql As DataTable) As MyCalendarDataCollection
        Dim objMyCalendarData As New MyCalendarData
        Dim colMyCalendarDataCollection As New MyCalendarDataCollection
        For intRows = 0 To OblaTiaSql.Rows.Count - 1
            ' Text columns are converted with ToString and trimmed, so a null there becomes an
            ' empty string.
            objMyCalendarData.Color = OblaTiaSql.Rows(intRows)("Color").ToString.Trim
            ' Dates, IsLocked and FirmFile are assigned straight from the row, so a null in those
            ' columns raises a conversion error instead of becoming a default.
            objMyCalendarData.EndDate = OblaTiaSql.Rows(intRows)("EndDate")
            objMyCalendarData.ID = OblaTiaSql.Rows(intRows)("ID").ToString
            objMyCalendarData.Image = OblaTiaSql.Rows(intRows)("Image").ToString.Trim
            objMyCalendarData.ImageAllign = OblaTiaSql.Rows(intRows)("ImageAllign").ToString.Trim
            objMyCalendarData.IsLocked = OblaTiaSql.Rows(intRows)("IsLocked")
            objMyCalendarData.LastLockedBy = OblaTiaSql.Rows(intRows)("LastLockedBy").ToString.Trim
            objMyCalendarData.ItemText = OblaTiaSql.Rows(intRows)("ItemText").ToString.Trim
            objMyCalendarData.Pattern = OblaTiaSql.Rows(intRows)("Pattern").ToString.Trim
            objMyCalendarData.PatternColor = OblaTiaSql.Rows(intRows)("PatternColor").ToString.Trim
            objMyCalendarData.StartDate = OblaTiaSql.Rows(intRows)("StartDate")
            objMyCalendarData.FirmFile = OblaTiaSql.Rows(intRows)("FirmFile")
            colMyCalendarDataCollection.Add(objMyCalendarData)
            objMyCalendarData = New MyCalendarData
        Next
        Return colMyCalendarDataCollection
    End Function

    ''' <summary>
    ''' When no row matches, a new empty MyCalendarData is returned, never Nothing, so callers must
    ''' test its fields to detect a miss.
    ''' </summary>
    Public Function GetByID(ByVal ID As String) As MyCalendarData
        Dim strSql As String
        Dim objCalendar As New MyCalendarData
        Dim objCalendarCollection As New MyCalendarDataCollection
        'Give a new Type of database support base on strSql to return the default select statement
        strSql = "SELECT Storage.[ID], Storage.[StartDate], Storage.[EndDate], Storage.[ItemText], Storage.[FirmFile], Storage.[Image], Storage.[ImageAllign], Storage.[IsLocked], Storage.[LastLockedBy], Storage.[Pattern], Storage.[PatternColor], Storage.[Color] FROM Storage "
        'Give a new Type of database support base on SQL
        'or implement of the different where clause base on new databasr type

        Select Case OblaTiaType.ToUpper
            Case "JET"
                strSql = strSql & "WHERE Storage.[ID] = " & SqlNumber(ID) & ";"
            Case "SQLSERVER"
                strSql = strSql & "WHERE Storage.[ID] = '" & SqlText(ID) & "';"
        End Select
        objCalendarCollection = GetByRecord(strSql)
        If objCalendarCollection.Count > 0 Then
            objCalendar = objCalendarCollection(0)
        End If
        Return objCalendar
    End Function

    ''' <summary>
    ''' Reads the full row holding the largest ID and converts that ID to Integer; an empty table
    ''' leaves intMaxID at 0, returned as "0".
    ''' </summary>
    Public Function GetByMaxID() As String
        Dim intMaxID As Integer
        Dim strSql As String
        Dim objCalendarCollection As New MyCalendarDataCollection
        strSql = "SELECT Storage.[ID], Storage.[StartDate], Storage.[EndDate], Storage.[ItemText], Storage.[FirmFile], Storage.[Image], Storage.[ImageAllign], Storage.[IsLocked], Storage.[LastLockedBy], Storage.[Pattern], Storage.[PatternColor], Storage.[Color] FROM Storage "
        strSql = strSql & " WHERE ID IN (select Max(ID) from Storage )"
        objCalendarCollection = GetByRecord(strSql)
        If Not objCalendarCollection Is Nothing Then
            If objCalendarCollection.Count > 0 Then
                ' CType needs a numeric ID, which holds for the Jet path, the only caller here.
                intMaxID = CType(objCalendarCollection(0).ID, Integer)
            End If
        End If
        Return intMaxID
    End Function

    ''' <summary>
    ''' Returns the new item's ID as a string, or "NA" when the insert fails.
    ''' </summary>
    Public Function InsertRecord(ByVal StartDate As Date, ByVal EndDate As Date, ByVal ItemText As String, ByVal FirmFile As String, ByVal sImage As String, ByVal ImageAllign As String, ByVal Pattern As String, ByVal PatternColor As String, ByVal Color As String) As String

        Dim strInsert As String
        strInsert = "INSERT INTO Storage"
        ' The Guid is created before the statement so the same value can be written as the SQL
        ' Server key and returned to the caller.
        Dim MyGuid As Guid = Guid.NewGuid()
        Select Case OblaTiaType.ToUpper
            Case "JET"
                ' Jet omits ID and IsLocked, leaving both to the database; SQL Server supplies
                ' both explicitly.
                strInsert = strInsert + "([StartDate], [EndDate], [ItemText], [FirmFile], [Image], [ImageAllign], [Pattern], [PatternColor], [Color]) "
                strInsert = strInsert + " VALUES ("
            Case "SQLSERVER"
                strInsert = strInsert + "([ID], [StartDate], [EndDate], [ItemText], [FirmFile], [Image], [ImageAllign], [Pattern], [PatternColor], [Color], [IsLocked]) "
                strInsert = strInsert + " VALUES ('"
        End Select
        Select Case OblaTiaType.ToUpper
            Case "JET"
                strInsert = strInsert & "#" & SqlDate(StartDate) & "# "
                strInsert = strInsert & ", #" & SqlDate(EndDate) & "#"
                strInsert = strInsert & ", '" & SqlText(ItemText) & "'"
                strInsert = strInsert & ", '" & SqlText(FirmFile) & "'"
                strInsert = strInsert & ", '" & SqlText(sImage) & "'"
                strInsert = strInsert & ", '" & SqlText(ImageAllign) & "'"
                strInsert = strInsert & ", '" & SqlText(Pattern) & "'"
                strInsert = strInsert & ", '" & SqlText(PatternColor) & "'"
                strInsert = strInsert & ", '" & SqlText(Color) & "');"
            Case "SQLSERVER"
                ' VALUES (' was already appended, so this completes the quoted Guid literal.
                strInsert = strInsert & "" & MyGuid.ToString & "'"
                strInsert = strInsert & ", '" & SqlDate(StartDate) & "'"
                strInsert = strInsert & ", '" & SqlDate(EndDate) & "'"
                strInsert = strInsert & ", '" & SqlText(ItemText) & "'"
                strInsert = strInsert & ", '" & SqlText(FirmFile) & "'"
                strInsert = strInsert & ", '" & SqlText(sImage) & "'"
                strInsert = strInsert & ", '" & SqlText(ImageAllign) & "'"
                strInsert = strInsert & ", '" & SqlText(Pattern) & "'"
                strInsert = strInsert & ", '" & SqlText(PatternColor) & "'"
                strInsert = strInsert & ", '" & SqlText(Color) & "'"
                ' Concatenating False yields the text False, written as the starting lock state.
                strInsert = strInsert & ", '" & False & "');"
        End Select
        ' The two switches must agree: the first opens the column list and VALUES, the second
        ' supplies values in the same column order.
        If Execute_Non_Query(strInsert) Then
            Select Case OblaTiaType.ToUpper
                Case "JET"
                    Dim strID As String
                    ' The Jet ID is found by a second query for the largest ID, so it is whatever
                    ' row holds the maximum when that query runs.
                    strID = GetByMaxID()
                    Return strID
                Case "SQLSERVER"
                    Return MyGuid.ToString
                Case Else
                    ' With Option Strict off this Boolean is converted to the string "False".
                    Return False
            End Select
        Else
            Return "NA"
        End If
    End Function

    ''' <summary>
    ''' Changes only the lock flag and the user name, leaving the item's content as it is; like
    ''' DeleteById it reports True even when the ID matched no row.
    ''' </summary>
    Public Function SetLockStatusByID(ByVal ID As String, ByVal IsLocked As Boolean, ByVal LastLockedBy As String) As Boolean
        Dim blnReturn As Boolean = False
        Dim strUpdate As String
        strUpdate = "UPDATE Storage SET "
        Select Case OblaTiaType.ToUpper
            Case "JET"
                ' Concatenating a Boolean gives True or False; Jet takes it unquoted, while SQL
                ' Server receives it as a quoted string.
                strUpdate = strUpdate & "[IsLocked] = " & IsLocked & ", "
            Case "SQLSERVER"
                strUpdate = strUpdate & "[IsLocked] = '" & IsLocked & "' ,"
        End Select
        ' The lock flag fragment already ends with a comma, so this column is appended directly
        ' without another separator.
        strUpdate = strUpdate & "[LastLockedBy] = '" & SqlText(LastLockedBy) & "'"
        Select Case OblaTiaType.ToUpper
            Case "JET"
                strUpdate = strUpdate & " WHERE ID = " & SqlNumber(ID) & ";"
            Case "SQLSERVER"
                strUpdate = strUpdate & " WHERE ID = '" & SqlText(ID) & "';"
        End Select
        Return Execute_Non_Query(strUpdate)
    End Function

    ''' <summary>
    ''' Overwrites every content column for the ID; IsLocked and LastLockedBy are left unchanged, so
    ''' editing does not release a lock.
    ''' </summary>
    Public Function UpdateByID(ByVal ID As String, ByVal StartDate As Date, ByVal EndDate As Date, ByVal ItemText As String, ByVal FirmFile As String, ByVal Image As String, ByVal ImageAllign As String, ByVal Pattern As String, ByVal PatternColor As String, ByVal Color As String) As Boolean
        Dim blnReturn As Boolean = False
        Dim strUpdate As String
        strUpdate = "UPDATE Storage SET "
        Select Case OblaTiaType.ToUpper
            Case "JET"
                strUpdate = strUpdate & "[StartDate] = #" & SqlDate(StartDate) & "# ,"
                strUpdate = strUpdate & "[EndDate] = #" & SqlDate(EndDate) & "# ,"

            Case "SQLSERVER"
                strUpdate = strUpdate & "[StartDate] = '" & SqlDate(StartDate) & "' ,"
                strUpdate = strUpdate & "[EndDate] = '" & SqlDate(EndDate) & "' ,"
        End Select
        strUpdate = strUpdate & "[ItemText] = '" & SqlText(ItemText) & "' ,"
        strUpdate = strUpdate & "[FirmFile] = '" & SqlText(FirmFile) & "' ,"
        strUpdate = strUpdate & "[Image] = '" & SqlText(Image) & "' ,"
        strUpdate = strUpdate & "[ImageAllign] = '" & SqlText(ImageAllign) & "' ,"
        strUpdate = strUpdate & "[Pattern] = '" & SqlText(Pattern) & "' ,"
        strUpdate = strUpdate & "[PatternColor] = '" & SqlText(PatternColor) & "' ,"
        ' The last SET item has no trailing comma because the WHERE clause follows.
        strUpdate = strUpdate & "[Color] = '" & SqlText(Color) & "'"
        Select Case OblaTiaType.ToUpper
            Case "JET"
                strUpdate = strUpdate & " WHERE ID = " & SqlNumber(ID) & ";"
            Case "SQLSERVER"
                strUpdate = strUpdate & " WHERE ID = '" & SqlText(ID) & "';"
        End Select
        Return Execute_Non_Query(strUpdate)
    End Function


End Class
End Namespace
