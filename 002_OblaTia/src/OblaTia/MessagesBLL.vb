Option Compare Text

Imports App
Imports OblaTia.OblaTia

Namespace OblaTia
''' <summary>
''' Manages message rows (lookup value, subject, body, lock flag and last locker) through OleDb.
''' Command text is shaped by the database type captured in the constructor, and each read or write
''' opens its own connection.
''' </summary>
Public Class MessagesBLL
    ''' <summary>
    ''' The value is read once from the company settings and every method branches on its
    ''' upper-cased form. An unrecognised value leaves the Id-dependent command pieces empty and
    ''' makes GetConn fail.
    ''' </summary>
    Public OblaTiaType As String = ""
    Public Sub New()
        OblaTiaType = App.DataAccess.DataHost.MainForm.MyCompanySettings.OblaTiaDatabaseType
    End Sub

    ''' <summary>
    ''' Each call builds a new, unopened connection. For an unrecognised type it shows a message box
    ''' and returns a connection with no connection string, which makes Open throw in the callers.
    ''' </summary>
    Private Function GetConn() As OleDb.OleDbConnection
        Dim CTconnStr As New OleDb.OleDbConnection

        Dim CS As CompanySetup = App.DataAccess.DataHost.MainForm.MyCompanySettings
        Select Case OblaTiaType.ToUpper
            Case StringTable.B(8638)
                CTconnStr = New OleDb.OleDbConnection(StringTable.B(199) & CS.OblatiaDatabaseName)

            Case StringTable.B(8645)
                CTconnStr = New OleDb.OleDbConnection(StringTable.B(307) & CS.OblaTiaDbServer & StringTable.B(368) & CS.OblatiaDatabaseName & StringTable.B(403))

            Case Else
                Dim Resp = MsgBox(StringTable.B(8652) & OblaTiaType)
                Exit Select
        End Select
        CS = Nothing
        Return CTconnStr
    End Function

    ''' <summary>
    ''' Unfiltered base select: GetAll runs it as is, and the other readers append a filter.
    ''' </summary>
    Private Function GetSelect() As String
        Dim SelectStr = StringTable.B(8767)

        SelectStr &= StringTable.B(8919)

        Return SelectStr
    End Function

    ''' <summary>
    ''' For an unrecognised type Qry stays empty, and ExecUID returns False because the connection
    ''' it receives cannot be opened.
    ''' </summary>
    Public Function DeleteById(ByVal ID As String) As Boolean
        Dim QueryRslt As Boolean = False
        Dim Qry As String = ""
        Select Case OblaTiaType.ToUpper
            Case StringTable.B(8638)
                Qry = StringTable.B(8948) & ID & StringTable.B(848)

            Case StringTable.B(8645)
                Qry = StringTable.B(9015) & ID & StringTable.B(621)
        End Select
        QueryRslt = ExecUID(Qry)
        Return QueryRslt
    End Function


    'Now update database
    Public Function UpdateByID(ByVal ID As String, ByVal LookupValue As String, ByVal Message As String, ByVal Subject As String) As Boolean
        ' Sets the lookup value, message and subject for one Id. True means only that the command
        ' ran without an exception.
        Dim Qry As String = StringTable.B(9084)
        Qry &= StringTable.B(9125) & LookupValue & StringTable.B(9156)
        Qry &= StringTable.B(9163) & Message & StringTable.B(9156)
        Qry &= StringTable.B(9196) & Subject & StringTable.B(9229)
        Select Case OblaTiaType.ToUpper
            Case StringTable.B(8638)
                Qry &= StringTable.B(9234) & ID & StringTable.B(848)

            Case StringTable.B(8645)
                Qry &= StringTable.B(9261) & ID & StringTable.B(621)
        End Select

        UpdateByID = ExecUID(Qry)
    End Function

    ''' <summary>
    ''' Returns False both when no row has this Id and when the query fails, so a missing row reads
    ''' as unlocked. The Id is an Integer here, while the other methods take a String.
    ''' </summary>
    Public Function GetLockStatusByID(ByVal ID As Integer) As Boolean
        Dim Qry As String = ""
        Select Case OblaTiaType.ToUpper
            Case StringTable.B(8638)
                Qry = GetSelect() & StringTable.B(9234) & ID & StringTable.B(848)

            Case StringTable.B(8645)
                Qry = GetSelect() & StringTable.B(9261) & ID & StringTable.B(621)

        End Select

        Dim coll As New MyMessagesCollection
        coll = Exec(Qry)
        If coll.Count = 0 Then Return False
        Return coll(0).Islocked
    End Function

    Public Function GetAll() As MyMessagesCollection
        Return Exec(GetSelect)
    End Function

    ''' <summary>
    ''' Returns the first match, or a new empty MyMessages when nothing matches or the query fails.
    ''' The result is never Nothing, so callers must check its fields to detect a miss.
    ''' </summary>
    Public Function GetByLookupValue(ByVal LookupValue As String) As MyMessages
        Dim Qry As String = GetSelect() & StringTable.B(9290) & LookupValue & StringTable.B(9335)

        Dim coll As New MyMessagesCollection
        coll = Exec(Qry)
        If coll.Count > 0 Then
            Return coll(0)
        Else
            Return New MyMessages
        End If
    End Function

    ''' <summary>
    ''' The second type supplies a new GUID string as Id and False as the lock flag; the first
    ''' supplies only the lookup value, subject and message. The column and value lists are built in
    ''' separate switches and must stay aligned for each type.
    ''' </summary>
    Public Function InsertNew(ByVal LookupValue As String, ByVal EmailSubject As String, ByVal EmailMessage As String) As Boolean
        Dim Qry As String = StringTable.B(9338)
        Select Case OblaTiaType.ToUpper
            Case StringTable.B(8638)
                Qry &= StringTable.B(9381)
            Case StringTable.B(8645)
                Qry &= StringTable.B(9470)

        End Select
        Qry &= StringTable.B(9587)
        Select Case OblaTiaType.ToUpper
            Case StringTable.B(8638)
                Qry &= StringTable.B(9600) & LookupValue & StringTable.B(9605) & EmailSubject & StringTable.B(9605) & EmailMessage & StringTable.B(621)

            Case StringTable.B(8645)
                Qry &= StringTable.B(9600) & System.Guid.NewGuid().ToString & StringTable.B(9605) & LookupValue & StringTable.B(9605) & EmailSubject & StringTable.B(9605) & EmailMessage & StringTable.B(9605) & False & StringTable.B(621)

        End Select

        Return ExecUID(Qry)
    End Function


    ''' <summary>
    ''' Writes the lock flag and the last locker for one Id without reading the current state first,
    ''' so the last caller wins.
    ''' </summary>
    Public Function SetLockStatusByID(ByVal ID As String, ByVal IsLocked As Boolean, ByVal LastLockedBy As String) As Boolean
        Dim SetLockStatusByIDRslt As Boolean = False
        Dim Qry As String
        Qry = StringTable.B(9612)
        Qry &= StringTable.B(9661) & IsLocked & StringTable.B(9684)
        Qry &= StringTable.B(9689) & LastLockedBy & StringTable.B(9229)
        Select Case OblaTiaType.ToUpper
            Case StringTable.B(8638)
                Qry &= StringTable.B(9234) & ID & StringTable.B(848)

            Case StringTable.B(8645)
                Qry &= StringTable.B(9261) & ID & StringTable.B(621)

        End Select

        SetLockStatusByIDRslt = ExecUID(Qry)
        Return SetLockStatusByIDRslt
    End Function

#Region " Private Utility Methods "

    ''' <summary>
    ''' Opens a fresh connection, fills a DataTable and maps it. Any exception returns the empty
    ''' collection made at the start, so a failure looks the same as no rows.
    ''' </summary>
    Private Function Exec(ByVal SelectStr As String) As MyMessagesCollection
        Dim MyContactsList As New MyMessagesCollection
        Try
            Dim ConnStr As New OleDb.OleDbConnection
            Dim CmdSelect As New OleDb.OleDbCommand
            ConnStr = GetConn()
            ConnStr.Open()
            CmdSelect.Connection = ConnStr
            Dim sdAdapter As New OleDb.OleDbDataAdapter
            Dim dt As New DataTable
            CmdSelect.CommandText = SelectStr
            sdAdapter.SelectCommand = CmdSelect
            Dim Howm As Integer = sdAdapter.Fill(dt)
            MyContactsList = PopulateMessagesCollection(dt)
            dt = Nothing
            ConnStr.Close()

            Return MyContactsList
        Catch ex As Exception
            Return MyContactsList
        End Try
    End Function

    ''' <summary>
    ''' Returns True whenever ExecuteNonQuery completes, even if no row matched. Only an exception
    ''' makes it return False.
    ''' </summary>
    Private Function ExecUID(ByVal Qry As String) As Boolean
        Dim ExecRslt As Boolean = False
        Try
            Dim ConnStr As New OleDb.OleDbConnection
            Dim CmdSelect As New OleDb.OleDbCommand
            ConnStr = GetConn()
            ConnStr.Open()
            CmdSelect.Connection = ConnStr
            CmdSelect.CommandText = Qry
            CmdSelect.ExecuteNonQuery()
            ConnStr.Close()
            ExecRslt = True
        Catch ex As Exception
            ExecRslt = False
        End Try
        Return ExecRslt
    End Function


    ''' <summary>
    ''' Text columns are trimmed, and the Id is converted to a string only under the second type. An
    ''' empty table skips the loop (0 To -1) and returns an empty collection.
    ''' </summary>
    Private Function PopulateMessagesCollection(ByVal dt As DataTable) As MyMessagesCollection
        Dim MyMessagesColl As New MyMessagesCollection
        Dim MyMessagesColrow As New MyMessages
        For i As Integer = 0 To dt.Rows.Count() - 1 Step 1

            MyMessagesColrow.EmailMessage = dt.Rows(i).Item(StringTable.B(9722)).ToString.Trim()
            MyMessagesColrow.EmailSubject = dt.Rows(i).Item(StringTable.B(9747)).ToString.Trim()
            Select Case OblaTiaType.ToUpper
                Case StringTable.B(8638)
                    MyMessagesColrow.ID = dt.Rows(i).Item(StringTable.B(9772))
                Case StringTable.B(8645)
                    MyMessagesColrow.ID = dt.Rows(i).Item(StringTable.B(9772)).ToString
            End Select
            MyMessagesColrow.Islocked = dt.Rows(i).Item(StringTable.B(9777))
            MyMessagesColrow.LastLockedBy = dt.Rows(i).Item(StringTable.B(9794)).ToString.Trim()
            MyMessagesColrow.LookupValue = dt.Rows(i).Item(StringTable.B(9819)).ToString.Trim()
            MyMessagesColl.Add(MyMessagesColrow)
            ' A new instance is created per row so that each added item is distinct. Reusing one
            ' object would leave every entry holding the last row's values.
            MyMessagesColrow = New MyMessages
        Next
        Return MyMessagesColl
    End Function
#End Region

End Class
End Namespace
