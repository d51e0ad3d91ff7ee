Option Compare Text

Imports App
Imports OblaTia.OblaTia

Namespace OblaTia
''' <summary>
''' Reads and writes closing-time change rows through OleDb. Inserts are decided by firm file and
''' updates target an Id. Every command is built as text, and its shape depends on the database type
''' captured in the constructor.
''' </summary>
Public Class ClosingTimeChangeBLL

    ''' <summary>
    ''' Every method compares the upper-cased value against two table entries, and Option Compare
    ''' Text makes those Select Case comparisons case-insensitive. A value matching neither entry
    ''' leaves type-specific command pieces out and makes GetConn return an unconfigured connection.
    ''' </summary>
    Public OblaTiaType As String = ""
    Public Sub New()
        ' The value is read only once, so later changes to the company settings are not seen by
        ' this instance. The main form and its settings must already exist when the object is
        ' created.
        OblaTiaType = App.DataAccess.DataHost.MainForm.MyCompanySettings.OblaTiaDatabaseType
    End Sub

    ''' <summary>
    ''' Each call returns a new, unopened connection that the caller opens and closes. For an
    ''' unrecognised type it shows a message box and returns a connection with no connection string.
    ''' Open in Exec or ExecUID then throws, and they return an empty collection or False.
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
    ''' Base select text shared by GetByDateRange and InsertRecord, which append their own filter to
    ''' it.
    ''' </summary>
    Private Function GetSelect() As String
        Dim SelectStr = StringTable.B(9842)

        SelectStr &= StringTable.B(9953)
        Return SelectStr
    End Function

    ''' <summary>
    ''' Both dates are formatted with the invariant culture, so the text does not change with the
    ''' user's regional settings. For an unrecognised type the result is an empty string, so
    ''' GetByDateRange then runs the unfiltered base select.
    ''' </summary>
    Public Function SetWhereByDateRange(ByVal StartDate As Date, ByVal EndDate As Date) As String
        Dim BSWbyDRrslt As String = ""
        Select Case OblaTiaType.ToUpper
            Case StringTable.B(8638)
                BSWbyDRrslt = StringTable.B(10026) & StartDate.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.B(10069) & EndDate.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.B(10116)

            Case StringTable.B(8645)
                BSWbyDRrslt = StringTable.B(10121) & StartDate.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.B(10164) & EndDate.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.B(621)

        End Select

        Return BSWbyDRrslt
    End Function


    Public Function GetByDateRange(ByVal StartDate As Date, ByVal EndDate As Date) As MyClosingTimeChangeCollection
        Dim AllObjectivesByDRrslt As New MyClosingTimeChangeCollection

        Dim Qry = GetSelect() & SetWhereByDateRange(StartDate, EndDate)

        AllObjectivesByDRrslt = Exec(Qry)
        Return AllObjectivesByDRrslt
    End Function

    ''' <summary>
    ''' Works as an upsert keyed by FirmFile: a lookup decides between inserting a new row and
    ''' updating the first existing one. IsLocked is read only on the update path. Returns the
    ''' ExecUID result, or False if anything else in the method throws.
    ''' </summary>
    Public Function InsertRecord(ByVal FirmFile As String, ByVal StartDate As Date, ByVal ClosingTimeDuration As Integer, ByVal IsLocked As Boolean,
                                       ByVal LastLockedBy As String) As Boolean

        Dim Qry As String = GetSelect() & StringTable.B(10211) & FirmFile & StringTable.B(621)

        Try
            ' Exec turns a failed lookup into an empty collection, so a query error here leads to
            ' the insert path rather than an exception.
            Dim AllObjectives As MyClosingTimeChangeCollection = Exec(Qry)

            If AllObjectives.Count <= 0 Then

                'record dosen't exist.. Insert new
                Qry = StringTable.B(10250)
                ' The column list built here and the value list built below come from separate
                ' switches. A column added for one type must be added to both, in the same place.
                Select Case OblaTiaType.ToUpper
                    Case StringTable.B(8638)
                        Qry &= StringTable.B(10311)

                    Case StringTable.B(8645)
                        Qry &= StringTable.B(10408)

                End Select
                Qry &= StringTable.B(9587)
                Select Case OblaTiaType.ToUpper
                    Case StringTable.B(8638)
                        Qry &= StringTable.B(9600) & FirmFile & StringTable.B(10533) & StartDate.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.B(10540) & ClosingTimeDuration & StringTable.B(10545) & LastLockedBy & StringTable.B(621)

                    Case StringTable.B(8645)
                        ' Under the second type the Id is generated here as a new GUID string.
                        ' Under the first type no Id value is supplied.
                        Dim gds As Guid = System.Guid.NewGuid()
                        Dim TempId As String = gds.ToString
                        Qry &= StringTable.B(9600) & TempId & StringTable.B(9605) & FirmFile & StringTable.B(9605) & StartDate.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.B(10550) & ClosingTimeDuration & StringTable.B(10545) & False & StringTable.B(9605) & LastLockedBy & StringTable.B(621)

                End Select

                InsertRecord = ExecUID(Qry)
            Else

                'record exists doing update

                Qry = StringTable.B(10555)
                Qry &= StringTable.B(10614) & FirmFile & StringTable.B(9156)
                Select Case OblaTiaType.ToUpper
                    Case StringTable.B(8638)
                        Qry &= StringTable.B(10639) & StartDate.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.B(10666)

                    Case StringTable.B(8645)
                        Qry &= StringTable.B(10673) & StartDate.ToString(Globalization.CultureInfo.InvariantCulture) & StringTable.B(9156)

                End Select

                Qry &= StringTable.B(10700) & ClosingTimeDuration & StringTable.B(9684)
                Select Case OblaTiaType.ToUpper
                    Case StringTable.B(8638)
                        Qry &= StringTable.B(9661) & IsLocked & StringTable.B(9684)

                    Case StringTable.B(8645)
                        Qry &= StringTable.B(10729) & IsLocked & StringTable.B(9156)

                End Select
                Qry &= StringTable.B(9689) & LastLockedBy & StringTable.B(9229)
                Select Case OblaTiaType.ToUpper
                    Case StringTable.B(8638)
                        ' Only the first matching row's Id is used, so if several rows share the
                        ' firm file, just one of them is updated.
                        Qry &= StringTable.B(9234) & AllObjectives(0).Id & StringTable.B(848)

                    Case StringTable.B(8645)
                        Qry &= StringTable.B(9261) & AllObjectives(0).Id & StringTable.B(621)

                End Select

                InsertRecord = ExecUID(Qry)


            End If


        Catch ex As Exception
            Return False
        End Try

    End Function

#Region " Private Utility Methods "

    ''' <summary>
    ''' Each call opens its own connection, fills a DataTable with the given text and maps it with
    ''' PopulateMyPopertyCollection. Any exception (from Open, the fill or the mapping) returns the
    ''' empty collection created at the start, so a failure looks the same as no matching rows.
    ''' </summary>
    Private Function Exec(ByVal SelectStr As String) As MyClosingTimeChangeCollection
        Dim MyContactsList As New MyClosingTimeChangeCollection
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
            MyContactsList = PopulateMyPopertyCollection(dt)
            dt = Nothing
            ConnStr.Close()
            Return MyContactsList
        Catch ex As Exception
            Return MyContactsList
        End Try
    End Function

    ''' <summary>
    ''' Rows affected are not checked, so an update whose Id matches nothing still returns True.
    ''' Only an exception, including one from an unconfigured connection, returns False.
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
    ''' Copies each row into a MyClosingTimeChange and trims the text columns; the Id is kept as
    ''' read under the first type and converted to a string under the second. An empty table gives 0
    ''' To -1, so the loop never runs and an empty collection is returned; three rows give i = 0, 1,
    ''' 2 and three items.
    ''' </summary>
    Private Function PopulateMyPopertyCollection(ByVal dt As DataTable) As MyClosingTimeChangeCollection
        Dim MyMessagesColl As New MyClosingTimeChangeCollection
        Dim MyCoiColrow As New MyClosingTimeChange
        For i As Integer = 0 To dt.Rows.Count() - 1 Step 1
            MyCoiColrow.ClosingTime = dt.Rows(i).Item(StringTable.B(10754))
            MyCoiColrow.FirmFile = dt.Rows(i).Item(StringTable.B(1795)).ToString.Trim()
            Select Case OblaTiaType.ToUpper
                Case StringTable.B(8638)
                    MyCoiColrow.Id = dt.Rows(i).Item(StringTable.B(9772))

                Case StringTable.B(8645)
                    MyCoiColrow.Id = dt.Rows(i).Item(StringTable.B(9772)).ToString
            End Select
            MyCoiColrow.IsLocked = dt.Rows(i).Item(StringTable.B(9777))
            MyCoiColrow.LastLockedBy = dt.Rows(i).Item(StringTable.B(10777)).ToString.Trim()
            MyCoiColrow.StartDate = dt.Rows(i).Item(StringTable.B(10802))
            MyMessagesColl.Add(MyCoiColrow)
            ' A fresh instance is needed for each row. Without it, every entry would be the same
            ' object holding the last row's values.
            MyCoiColrow = New MyClosingTimeChange
        Next
        Return MyMessagesColl
    End Function

#End Region

End Class
End Namespace
