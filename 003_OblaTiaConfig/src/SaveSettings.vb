Imports System.Data
Imports System.IO
Imports System.Xml
Public Class SaveSettings
    Private m_ds As DataSet
    Private m_FileName As String = String.Empty
    Private m_AllUsers As Boolean
    Private Const m_ext As String = ".xml"
    Private m_AlternatePath As String = String.Empty

    ''' <param name="AllUsers">Whether the settings file is shared by all users</param>
    Public Sub New(ByVal AllUsers As Boolean)
        m_AllUsers = AllUsers
    End Sub

    ''' <summary>
    ''' Saves string data to file
    ''' </summary>
    ''' <param name="AppTitle">Application name</param>
    ''' <param name="Settings">Group name</param>
    ''' <param name="Key">Key name</param>
    ''' <param name="Value">Value</param>
    ''' <remarks>Saves the key value pair to a file</remarks>
    Public Sub SaveSetting(ByVal AppTitle As String, ByVal Settings As String, ByVal Key As String, ByVal Value As Boolean)
        Me.SaveSetting(AppTitle, Settings, Key, CStr(Value))
    End Sub

    ''' <summary>
    ''' Saves string data to file
    ''' </summary>
    ''' <param name="AppTitle">Application name</param>
    ''' <param name="Settings">Group name</param>
    ''' <param name="Key">Key name</param>
    ''' <param name="Value">Value</param>
    ''' <remarks>Saves the key value pair to a file</remarks>
    Public Sub SaveSetting(ByVal AppTitle As String, ByVal Settings As String, ByVal Key As String, ByVal Value As Integer)
        SaveSetting(AppTitle, Settings, Key, CStr(Value))
    End Sub

    ''' <summary>
    ''' Saves string data to file
    ''' </summary>
    ''' <param name="AppTitle">Application name</param>
    ''' <param name="Settings">Group name</param>
    ''' <param name="Key">Key name</param>
    ''' <param name="Value">Value</param>
    ''' <remarks>Saves the key value pair to a file</remarks>
    Public Sub SaveSetting(ByVal AppTitle As String, ByVal Settings As String, ByVal Key As String, ByVal Value As String)
        Dim bKeyExists As Boolean
        Try
            If m_FileName.Length = 0 Then FindFile(AppTitle)
            If m_ds Is Nothing Then
                m_ds = New DataSet
                Dim dt As DataTable = CreateDataTableForGroup(Settings, Key, Value)
                m_ds.Tables.Add(dt)
            Else
                Dim dt As DataTable = m_ds.Tables.Item(Settings)
                If dt Is Nothing Then
                    dt = CreateDataTableForGroup(Settings, Key, Value)
                    m_ds.Tables.Add(dt)
                Else
                    For i As Integer = 0 To dt.Rows.Count - 1
                        If CStr(dt.Rows(i).Item(Global.A.S.B(1318))) = Key Then
                            dt.Rows(i).Item(Global.A.S.B(1325)) = Value
                            bKeyExists = True
                            Exit For
                        End If
                    Next
                    If bKeyExists = False Then
                        AddRowToTable(dt, Key, Value)
                    End If
                End If
            End If
            m_ds.WriteXml(m_FileName)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Retreives a value from a file
    ''' </summary>
    ''' <param name="AppTitle">Application Name</param>
    ''' <param name="Settings">Group Name</param>
    ''' <param name="key">Key Name</param>
    ''' <param name="keyvalue">Default value to retreive if key doesn't exist</param>
    ''' <returns>Value of key</returns>
    ''' <remarks>Retreives a value from storage.  If the key doesn't exist, it will return the substitute value that was passed.</remarks>
    Public Function GetSetting(ByVal AppTitle As String, ByVal Settings As String, ByVal key As String, ByVal keyvalue As Integer) As Integer
        Dim strKeyValue As Object = GetSetting(AppTitle, Settings, key, CStr(keyvalue))
        If strKeyValue Is Nothing Then
            Return keyvalue
        Else
            Return CInt(strKeyValue)
        End If
    End Function

    ''' <summary>
    ''' Retreives a value from a file
    ''' </summary>
    ''' <param name="AppTitle">Application Name</param>
    ''' <param name="Settings">Group Name</param>
    ''' <param name="key">Key Name</param>
    ''' <param name="keyvalue">Default value to retreive if key doesn't exist</param>
    ''' <returns>Value of key</returns>
    ''' <remarks>Retreives a value from storage.  If the key doesn't exist, it will return the substitute value that was passed.</remarks>
    Public Function GetSetting(ByVal AppTitle As String, ByVal Settings As String, ByVal key As String, ByVal keyvalue As Boolean) As Boolean
        Dim strKeyValue As Object = GetSetting(AppTitle, Settings, key, CStr(keyvalue))
        If strKeyValue Is Nothing Then
            Return keyvalue
        Else
            Return CBool(strKeyValue)
        End If
    End Function

    ''' <summary>
    ''' Retreives a value from a file
    ''' </summary>
    ''' <param name="AppTitle">Application Name</param>
    ''' <param name="Settings">Group Name</param>
    ''' <param name="key">Key Name</param>
    ''' <param name="keyvalue">Default value to retreive if key doesn't exist</param>
    ''' <returns>Value of key</returns>
    ''' <remarks>Retreives a value from storage.  If the key doesn't exist, it will return the substitute value that was passed.</remarks>
    Public Function GetSetting(ByVal AppTitle As String, ByVal Settings As String, ByVal key As String, ByVal keyvalue As String) As Object
        Try
            If m_FileName.Length = 0 Then FindFile(AppTitle)
            Dim dt As DataTable
            If m_ds Is Nothing Then
                dt = LoadValuesFromFile(Settings)
                If dt Is Nothing Then
                    Return keyvalue
                End If
            Else
                dt = m_ds.Tables.Item(Settings)
                If dt Is Nothing Then
                    Return keyvalue
                End If
            End If

            For Each row As DataRow In dt.Rows
                If CStr(row.Item(Global.A.S.B(1336))).Equals(key) Then
                    Return row.Item(Global.A.S.B(1343))
                End If
            Next
            Return keyvalue
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Creates a DataTable of values
    ''' </summary>
    ''' <param name="SettingsName">Name of the Settings section</param>
    ''' <param name="key">Key name</param>
    ''' <param name="keyvalue">Value to store in table</param>
    ''' <returns>New datatable containing values</returns>
    Private Function CreateDataTableForGroup(ByVal SettingsName As String, ByVal key As String, ByVal keyvalue As Object) As DataTable
        Dim dt As DataTable = New DataTable(SettingsName)
        dt.Columns.Add(Global.A.S.B(1336), Type.GetType(Global.A.S.B(1354)))
        dt.Columns.Add(Global.A.S.B(1343), Type.GetType(Global.A.S.B(1354)))
        AddRowToTable(dt, key, keyvalue)
        Return dt
    End Function

    ''' <summary>
    ''' Adds a row of data to a table
    ''' </summary>
    ''' <param name="table">Table to add rows</param>
    ''' <param name="key">key name</param>
    ''' <param name="keyvalue">Value to save</param>
    Private Sub AddRowToTable(ByRef table As DataTable, ByVal key As String, ByVal keyvalue As Object)
        Dim row As DataRow = table.NewRow
        row.Item(0) = key
        row.Item(1) = keyvalue
        table.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Load values from the file into the dataset
    ''' </summary>
    ''' <param name="SettingsName">Name of the Settings section</param>
    Private Function LoadValuesFromFile(ByVal SettingsName As String) As DataTable
        If Not File.Exists(m_FileName) Then
            Return Nothing
        End If
        m_ds = New DataSet
        m_ds.ReadXml(m_FileName)
        Dim dt As DataTable = m_ds.Tables.Item(SettingsName)
        Return dt
    End Function

    ''' <summary>
    ''' Builds the settings file name in the folder of the executing assembly,
    ''' or in the folder of AlternatePath if that is set.
    ''' Unless AllUsers was set to true in the constructor, an environment value is added to the name.
    ''' </summary>
    ''' <param name="AppTitle">Name of the application</param>
    Private Sub FindFile(ByVal AppTitle As String)
        Dim strPath As String
        If m_AlternatePath.Length = 0 Then
            strPath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        Else
            strPath = Path.GetDirectoryName(m_AlternatePath)
        End If
        If m_AllUsers Then
            m_FileName = strPath & Global.A.S.B(1381) & AppTitle & Global.A.S.B(1384)
        Else
            m_FileName = strPath & Global.A.S.B(1381) & AppTitle & Global.A.S.B(1393) & Environ(Global.A.S.B(1396)) & Global.A.S.B(1384)
        End If
    End Sub

    Public Property AlternatePath() As String
        Get
            Return m_AlternatePath
        End Get
        Set(ByVal value As String)
            m_AlternatePath = value
        End Set
    End Property

End Class
