' Loads PchFile records from the database named in the company settings over OLE DB, either one
' record by FirmFile or many by a Settled range, and maps each row to a MySoftProData. The version
' code (STD12MDB, LOADX or STD12SQL) picks the connection string, the SELECT column list and the
' WHERE text, and all SQL is built by string concatenation with apostrophes in FirmFile values
' doubled. For each mapped row, MapToObject queries DisbPhases over the caller's still-open
' connection for tracking items, then builds the entity list; for STD12SQL that opens a second
' connection to read aEntities. The company settings' IsDemoMode flag both trims the SELECT list
' and replaces contact and email fields with a fixed text, so GetSelectSql and MapToObject must
' keep the same split of columns.
Option Compare Text
Imports System.Data.OleDb
Imports OblaTia.OblaTia

Namespace OblaTia
''' <summary>
''' The public entry points are GetByFirmFile, GetByDateRange, GetEntitiesbyVersion and
''' GetSTD12MDBEntities. Each query method opens its own connection, fills a DataTable, maps it
''' while the connection is still open and closes it before returning. No state is kept between
''' calls, and company settings are re-read from the main form every time a connection is built.
''' </summary>
Public Class ProFormDataLayer
    ' Gets the connection for the given ProForm version
    Private Shared Function GetConnString(ByVal ProFormVersion As String) As OleDbConnection
        ' Starts as an OleDbConnection with no connection string, so an unknown version code comes
        ' back in that state after the message box; the caller's Open then raises because no
        ' connection string was set.
        Dim ProFormCn As New OleDbConnection
        ' Server and database name come from the live company settings, so a change to those
        ' settings takes effect on the next query without restarting anything.
        Dim cp As CompanySetup = App.DataAccess.DataHost.MainForm.MyCompanySettings
        ' The version code is upper-cased first, so "std12sql" and "STD12SQL" choose the same
        ' branch.
        Select Case ProFormVersion.ToUpper
            Case "STD12MDB"
                ' The database name is appended straight onto the shared AccessConnectString
                ' prefix with no separator, so that prefix has to end exactly where the file name
                ' belongs.
                ProFormCn = New OleDbConnection(DataAccessLibrary.DALCommon.AccessConnectString & cp.ProFormDatabaseName)
            Case "LOADX"
                ' LOADX and STD12SQL build the same string: provider, server, catalog, then the
                ' shared SQLConnectString suffix for the remaining options.
                ProFormCn = New OleDbConnection("Provider=SQLNCLI10.1;Server=" & cp.ProFormDbServer & ";Initial Catalog=" & cp.ProFormDatabaseName & ";" & DataAccessLibrary.DALCommon.SQLConnectString)
            Case "STD12SQL"
                ProFormCn = New OleDbConnection("Provider=SQLNCLI10.1;Server=" & cp.ProFormDbServer & ";Initial Catalog=" & cp.ProFormDatabaseName & ";" & DataAccessLibrary.DALCommon.SQLConnectString)
            Case Else
                ' Only a message is shown here; nothing is thrown, and the unconfigured connection
                ' is still returned to the caller.
                Dim reply As MsgBoxResult = MsgBox("Fatal error -- Cannot get Connection String for " & ProFormVersion)
        End Select
        cp = Nothing
        Return ProFormCn
    End Function

    ''' <summary>
    ''' Returns the WHERE clause that selects one FirmFile. Every known version produces the same
    ''' text, and any other version gets an empty string after a message box.
    ''' </summary>
    Private Shared Function GetByFirmFilePredicate(ByVal FirmFile As String, ByVal ProFormVersion As String) As String
        Dim myDBPHList As String = ""
        Select Case ProFormVersion.ToUpper
            Case "STD12MDB"
                ' Doubling apostrophes keeps the value inside its quotes, e.g. O'Neil becomes
                ' WHERE FirmFile = 'O''Neil';. The trailing semicolon ends the statement, so
                ' nothing can be appended after this predicate.
                myDBPHList = " WHERE FirmFile = '" & Replace(FirmFile, "'", "''") & "';"
            Case "LOADX"
                myDBPHList = " WHERE FirmFile = '" & Replace(FirmFile, "'", "''") & "';"
            Case "STD12SQL"
                myDBPHList = " WHERE FirmFile = '" & Replace(FirmFile, "'", "''") & "';"
            Case Else
                MsgBox("Fatal error -- Cannot get Connection String for " & ProFormVersion)
        End Select
        Return myDBPHList
    End Function

    ' Gets  a specific  MySoftProData Row base on FirmFile  Id .  
    Public Function GetByFirmFile(ByVal ProFormVersion As String, ByVal FirmFile As String) As MySoftProData
        ' Returns the first record whose FirmFile matches, fully mapped with its tracking items
        ' and entities, or Nothing when no row matches.
        Dim MSP As New MySoftProData
        Dim MySoftProDataToReturn As New MySoftProData
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand


        'Open the connection with the proper connectionstring based on the Cnngroup
        cnn = GetConnString(ProFormVersion)
        ' The connection must stay open through MapToObject, because tracking items for each row
        ' are read over this same connection.
        cnn.Open()

        cmd.Connection = cnn
        ' define dataadapter
        Dim da As New OleDbDataAdapter
        ' define datatable that will be filled with data retrieved from database


        ' build sql query
        Dim dt As New DataTable
        ' GetSelectSql ends in " FROM PchFile" with no trailing space; the predicate begins with a
        ' space, which keeps the two parts apart when concatenated.
        Dim sqlStr As String = GetSelectSql(ProFormVersion)
        ' For FirmFile A1 and a known version the command ends "... FROM PchFile WHERE FirmFile =
        ' 'A1';".
        sqlStr = sqlStr & GetByFirmFilePredicate(FirmFile, ProFormVersion)
        cmd.CommandText = sqlStr
        da.SelectCommand = cmd
        ' Fill opens nothing here, since the connection is already open, and it leaves it open for
        ' the mapping step that follows.
        Dim ssss As Integer = da.Fill(dt)
        ' Only the first mapped row is returned. Any further rows with the same FirmFile are still
        ' mapped, each with its own tracking-item query, and then dropped. When nothing matches,
        ' Nothing is returned.
        MySoftProDataToReturn = MapToObject(cnn, dt, ProFormVersion).Cast(Of MySoftProData)().FirstOrDefault()
        dt = Nothing
        ' Closed only on the success path; any exception from Fill or mapping propagates to the
        ' caller before this line runs.
        cnn.Close()
        Return MySoftProDataToReturn
    End Function

    ''' <summary>
    ''' Builds an inclusive range on the Settled column. The bounds are integers put straight into
    ''' the SQL text, and the clause is left open with a trailing space so exclusion clauses can
    ''' follow it.
    ''' </summary>
    Private Shared Function GetByDateRangePredicate(ByVal ProFormVersion As String, ByVal StartProFormDate As Integer, ByVal EndProFormDate As Integer) As String
        Dim myDBPHList As String = ""
        Select Case ProFormVersion.ToUpper
            Case "STD12MDB"
                ' With bounds 100 and 200 this yields "  WHERE Settled >= 100 AND Settled <= 200
                ' ", so records with Settled equal to either bound are included.
                myDBPHList = "  WHERE Settled >= " & StartProFormDate & " AND Settled <= " & EndProFormDate & " "
            Case "LOADX"
                myDBPHList = "  WHERE Settled >= " & StartProFormDate & " AND Settled <= " & EndProFormDate & " "
            Case "STD12SQL"
                myDBPHList = "  WHERE Settled >= " & StartProFormDate & " AND Settled <= " & EndProFormDate & " "
            Case Else
                Dim reply As MsgBoxResult = MsgBox("Fatal error -- Cannot get Connection String for " & ProFormVersion)
        End Select
        Return myDBPHList
    End Function

    ''' <summary>
    ''' Adds one AND clause per FirmFile to leave out; the version argument is not used, and an
    ''' empty list adds nothing.
    ''' </summary>
    Private Shared Function GetByDateRangePredicate2(ByVal ProFormVersion As String, ByVal NoMatchList As List(Of String)) As String
        Dim theList As String = ""
        For Each FirmFile As String In NoMatchList
            ' For the list {A1, O'B} this produces "  AND (FirmFile <> 'A1')   AND (FirmFile <>
            ' 'O''B') ", which excludes both files from the range.
            theList = theList & "  AND (FirmFile <> '" & Replace(FirmFile, "'", "''") & "') "
        Next
        Return theList
    End Function

    ''' <summary>
    ''' Returns every record with Settled in the inclusive range from StartProFormDate to
    ''' EndProFormDate, except those whose FirmFile is in NoMatchList, each mapped with its tracking
    ''' items and entities. An empty result gives an empty collection.
    ''' </summary>
    Public Function GetByDateRange(ByVal ProFormVersion As String, ByVal StartProFormDate As Integer, ByVal EndProFormDate As Integer, ByVal NoMatchList As List(Of String)) As MySoftProDataCollection
        Dim MSP As New MySoftProData
        Dim MySoftProDataCollectionToReturn As New MySoftProDataCollection
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand


        'Open the connection with the proper connectionstring based on the Cnngroup
        cnn = GetConnString(ProFormVersion)
        ' Opened before the SQL is built, so an unknown version code fails here, after the message
        ' box, before any query runs.
        cnn.Open()

        cmd.Connection = cnn
        ' define dataadapter
        Dim da As New OleDbDataAdapter
        ' define datatable that will be filled with data retrieved from database


        ' build sql query
        Dim dt As New DataTable
        Dim sqlStr As String = GetSelectSql(ProFormVersion)
        ' Order matters: the SELECT text, then the WHERE range, then the AND exclusions; the
        ' exclusions only make sense after the WHERE clause.
        sqlStr = sqlStr & GetByDateRangePredicate(ProFormVersion, StartProFormDate, EndProFormDate)
        sqlStr = sqlStr & GetByDateRangePredicate2(ProFormVersion, NoMatchList)
        cmd.CommandText = sqlStr
        ' Ten seconds replaces the OleDbCommand default of thirty; a query that runs longer raises
        ' from Fill, and the exception reaches the caller.
        cmd.CommandTimeout = 10 ' so we don't have to wait so long for slow connections.
        da.SelectCommand = cmd
        Dim ssss As Integer = da.Fill(dt)
        ' The connection is still open here, because MapToObject runs one DisbPhases query per
        ' returned row on it.
        MySoftProDataCollectionToReturn = MapToObject(cnn, dt, ProFormVersion)
        dt = Nothing
        cnn.Close()
        Return MySoftProDataCollectionToReturn
    End Function

    ''' <summary>
    ''' Reads the DisbPhases rows for one record's FirmFile over an already open connection supplied
    ''' by the caller and turns them into LocalTrackingItem objects. Rows with a null or empty What
    ''' are skipped.
    ''' </summary>
    Private Shared Function GetLocalTrackingItemCollection(ByVal cnn As OleDbConnection, ByVal ProFormVersion As String, ByVal DBPH As MySoftProData) As LocalTrackingItemCollection
        Dim myItemCollection As New LocalTrackingItemCollection
        ' Any failure, in the query or in converting a row, ends the loop; the items added before
        ' the failure are still returned.
        Try
            Dim cmd As New OleDb.OleDbCommand

            cmd.Connection = cnn
            ' define dataadapter
            Dim da As New OleDb.OleDbDataAdapter
            ' define datatable that will be filled with data retrieved from database


            ' build sql query
            Dim tblDbPh As New DataTable
            ' One item object is filled per row and replaced after every row whose What is not
            ' null, so each added item is a separate instance.
            Dim mDb As New LocalTrackingItem

            ' The table alias DbPh is what the WHERE clauses below use to qualify FirmFile.
            Dim sqlStr As String = "Select What, CrBy, DuDt, RqDt, Stat " &
                               " From DisbPhases as DbPh"
            ' There is no Case Else, so any other version code runs this query with no WHERE
            ' clause at all.
            Select Case ProFormVersion.ToUpper
                Case "STD12MDB"
                    sqlStr &= " WHERE DbPh.FirmFile = '" & Replace(DBPH.FirmFile, "'", "''") & "' ;"
                Case "LOADX"
                    sqlStr &= " WHERE DbPh.FirmFile = '" & Replace(DBPH.FirmFile, "'", "''") & "' ;"
                Case "STD12SQL"
                    sqlStr &= " WHERE DbPh.FirmFile = '" & Replace(DBPH.FirmFile, "'", "''") & "' ;"
            End Select
            cmd.CommandText = sqlStr
            da.SelectCommand = cmd
            Dim ssss As Integer = da.Fill(tblDbPh)
            Dim i As Integer
            For i = 0 To tblDbPh.Rows.Count - 1
                ' A null What skips the row, and the current item object is then kept for the next
                ' row rather than replaced.
                If tblDbPh.Rows(i)("What") IsNot DBNull.Value Then
                    mDb.What = tblDbPh.Rows(i)("What")
                    ' Under Option Compare Text, comparing against "" is true for any non-empty
                    ' string, so only an empty What is left out here.
                    If mDb.What > "" Then
                        mDb.CreatedBy = tblDbPh.Rows(i)("CrBy").ToString.Trim
                        ' Both dates are converted with the fixed code "STD12MDB", whatever
                        ' version the records came from.
                        mDb.DueDate = App.DataAccess.DataHost.MainForm.ProFormDatetoDate(tblDbPh.Rows(i)("DuDt"), "STD12MDB")
                        mDb.RequestDate = App.DataAccess.DataHost.MainForm.ProFormDatetoDate(tblDbPh.Rows(i)("RqDt"), "STD12MDB")
                        mDb.Stat = tblDbPh.Rows(i)("Stat")
                        myItemCollection.Add(mDb)
                    End If

                    ' Runs for empty What values too, so a skipped row never leaves stale data in
                    ' the next item.
                    mDb = New LocalTrackingItem
                End If
            Next
        Catch ex As System.Exception
            ' The message includes the FirmFile so the failing record can be identified; nothing
            ' is thrown to the caller.
            MsgBox("SQL Error with Disbursement Phase Search " & DBPH.FirmFile & " Check Select Statement")
            Return myItemCollection
        End Try
        Return myItemCollection
    End Function

    ''' <summary>
    ''' Returns the column value as is, or, when it is DBNull, a default picked by DefaultType: ""
    ''' for string, False for boolean, 0 for Integer and 0 for date. Reading a column that is not in
    ''' the row's table raises, so every name passed in must be in the SELECT list.
    ''' </summary>
    Private Function GetValueOf(ByVal r As DataRow, ByVal Col As String, ByVal DefaultType As String) As Object
        If r(Col) IsNot DBNull.Value Then
            'String Date Boolean Int
            Return r(Col)
        Else
            ' Option Compare Text makes this Select Case case-insensitive, so "integer" also
            ' matches the "Integer" branch.
            Select Case DefaultType
                Case "string"
                    Return ""
                Case "boolean"
                    Return False
                Case "Integer"
                    Return 0
                ' A null date comes back as the integer 0, not as a Date value; the property
                ' receiving it decides how 0 is converted.
                Case "date"
                    Return 0
                Case Else
                    ' Only reached for a null value, so a misspelled DefaultType goes unnoticed
                    ' until a row with a null in that column arrives.
                    Throw New NotImplementedException
            End Select

        End If
    End Function

    ''' <summary>
    ''' Turns each DataTable row into a MySoftProData in row order: scalar columns first, then the
    ''' tracking items, then the contact and email fields, then the entities. It needs cnn to be
    ''' open, because GetLocalTrackingItemCollection runs one query per row on it.
    ''' </summary>
    Private Function MapToObject(ByVal cnn As OleDbConnection, ByVal dt As DataTable, ByVal ProFormVersion As String) As MySoftProDataCollection

        Dim MSP As New MySoftProData
        Dim MySoftProDataCollectionToReturn As New MySoftProDataCollection

        Dim i As Integer
        ' An empty table gives an empty collection and opens no extra queries.
        For i = 0 To dt.Rows.Count - 1

            ' A fresh object per row keeps entries in the returned collection from sharing state.
            MSP = New MySoftProData 'create new

            ' fill fields with data
            With MSP

                ' FirmFile is read first because both the tracking-item query and the entity list
                ' key off it.
                .FirmFile = GetValueOf(dt.Rows(i), "FirmFile", "string") 'This was move up because none of the other fields are usefull if we can not get FirmFile
                MSP.FirmFile = GetValueOf(dt.Rows(i), "FirmFile", "string") 'This was move up because none of the other fields are usefull if we can not get FirmFile
                .FilePath = GetValueOf(dt.Rows(i), "FilePath", "string")
                .ByrName = GetValueOf(dt.Rows(i), "ByrName", "string")
                .SlrName = GetValueOf(dt.Rows(i), "SlrName", "string")
                .LoanNumb = GetValueOf(dt.Rows(i), "LoanNumb", "string")
                .LenName = GetValueOf(dt.Rows(i), "LenName", "string")
                .PropStre = GetValueOf(dt.Rows(i), "PropStre", "string")
                .PropCity = GetValueOf(dt.Rows(i), "PropCity", "string")
                .StateLet = GetValueOf(dt.Rows(i), "StateLet", "string")
                .PropZIP = GetValueOf(dt.Rows(i), "PropZIP", "string")
                .County = GetValueOf(dt.Rows(i), "County", "string")
                .BLegal = GetValueOf(dt.Rows(i), "BLegal", "string")
                .LoanPrcr = GetValueOf(dt.Rows(i), "LoanPrcr", "string")
                .ByrAtNam = GetValueOf(dt.Rows(i), "ByrAtNam", "string")
                .SlrAtNam = GetValueOf(dt.Rows(i), "SlrAtNam", "string")
                .Ag701Nam = GetValueOf(dt.Rows(i), "Ag701Nam", "string")
                .Ag701Frm = GetValueOf(dt.Rows(i), "Ag701Frm", "string")
                .Ag702Nam = GetValueOf(dt.Rows(i), "Ag702Nam", "string")
                .Ag702Frm = GetValueOf(dt.Rows(i), "Ag702Frm", "string")
                .Examiner = GetValueOf(dt.Rows(i), "Examiner", "string")
                .Closer = GetValueOf(dt.Rows(i), "Closer", "string")
                .Escrower = GetValueOf(dt.Rows(i), "Escrower", "string")
                .SettStat = GetValueOf(dt.Rows(i), "SettStat", "string")
                ' Dates use the "date" default, so a null settlement date maps to 0.
                .SettDate = GetValueOf(dt.Rows(i), "SettDate", "date")
                .OrdDate = GetValueOf(dt.Rows(i), "OrdDate", "date")

                .ClosDate = GetValueOf(dt.Rows(i), "ClosDate", "date")
                .LocWho = GetValueOf(dt.Rows(i), "LocWho", "string")
                .ExportedToPT = GetValueOf(dt.Rows(i), "ExportedToPT", "boolean")
                .ExportedToPT = GetValueOf(dt.Rows(i), "ExportedToPT", "boolean")
                .ExportedToP1 = GetValueOf(dt.Rows(i), "ExportedToP1", "boolean")
                .RealECTransID = GetValueOf(dt.Rows(i), "RealECTransID", "string")
                .IsEQC = GetValueOf(dt.Rows(i), "IsEQC", "boolean")
                .DisDate = GetValueOf(dt.Rows(i), "DisDate", "date")
                .LPNum = GetValueOf(dt.Rows(i), "LPNum", "string")
                .OPNum = GetValueOf(dt.Rows(i), "OPNum", "string")
                .OTNum = GetValueOf(dt.Rows(i), "OTNum", "string")
                .GFE = GetValueOf(dt.Rows(i), "GFE", "boolean")
                .RecvBy = GetValueOf(dt.Rows(i), "RecvBy", "string")
                .Office = GetValueOf(dt.Rows(i), "Office", "string")
                .LocWhy = GetValueOf(dt.Rows(i), "LocWhy", "string")
                .SetPlac1 = GetValueOf(dt.Rows(i), "SetPlac1", "string")
                .SetPlac2 = GetValueOf(dt.Rows(i), "SetPlac2", "string")
                .Constn = GetValueOf(dt.Rows(i), "Constn", "boolean")
                .CashSale = GetValueOf(dt.Rows(i), "CashSale", "boolean")
                .PurcRefi = GetValueOf(dt.Rows(i), "PurcRefi", "string")
                .MktSourc = GetValueOf(dt.Rows(i), "MktSourc", "string")
                .ProdCode = GetValueOf(dt.Rows(i), "ProdCode", "string")
                .LoanOfcr = GetValueOf(dt.Rows(i), "LoanOfcr", "string")
                .LenCmt = GetValueOf(dt.Rows(i), "LenCmt", "string")
                .SvrName = GetValueOf(dt.Rows(i), "SvrName", "string")
                .MtbName = GetValueOf(dt.Rows(i), "MtbName", "string")
                .MtbCmt = GetValueOf(dt.Rows(i), "MtbCmt", "string")
                .BillTo = GetValueOf(dt.Rows(i), "BillTo", "string")
                .BillAd1 = GetValueOf(dt.Rows(i), "BillAd1", "string")
                .BillAd2 = GetValueOf(dt.Rows(i), "BillAd2", "string")
                .CusRefNo = GetValueOf(dt.Rows(i), "CusRefNo", "string")
                .ByrBrief = GetValueOf(dt.Rows(i), "ByrBrief", "string")
                .SlrBrief = GetValueOf(dt.Rows(i), "SlrBrief", "string")
                .SettTime = GetValueOf(dt.Rows(i), "SettTime", "string")
                .PrevTime = GetValueOf(dt.Rows(i), "PrevTime", "string")
                .LocTime = GetValueOf(dt.Rows(i), "LocTime", "string")
                .LocDate = GetValueOf(dt.Rows(i), "LocDate", "date")
                .PrevDate = GetValueOf(dt.Rows(i), "PrevDate", "date")
                .LApprove = GetValueOf(dt.Rows(i), "LApprove", "date")
                .LComitEx = GetValueOf(dt.Rows(i), "LComitEx", "date")
                .LastModDate = GetValueOf(dt.Rows(i), "LastModDate", "date")
                .LastModTime = GetValueOf(dt.Rows(i), "LastModTime", "string")
                .LastModBy = GetValueOf(dt.Rows(i), "LastModBy", "string")
                .UndName = GetValueOf(dt.Rows(i), "UndName", "string")
                .InvDate = GetValueOf(dt.Rows(i), "InvDate", "date")
                .DueDate = GetValueOf(dt.Rows(i), "DueDate", "date")
                .SvrCmt = GetValueOf(dt.Rows(i), "SvrCmt", "string")
                .Template = GetValueOf(dt.Rows(i), "Template", "string")

                ' Amounts use the "Integer" default, so a null amount maps to 0; non-null values
                ' come back in whatever numeric type the provider returns.
                .InvTot = GetValueOf(dt.Rows(i), "InvTot", "Integer")
                .PaidAmt = GetValueOf(dt.Rows(i), "PaidAmt", "Integer")
                .BalDue = GetValueOf(dt.Rows(i), "BalDue", "Integer")
                .PrevFace = GetValueOf(dt.Rows(i), "PrevFace", "Integer")
                .TotPrem = GetValueOf(dt.Rows(i), "TotPrem", "Integer")
                .PremAgnt = GetValueOf(dt.Rows(i), "PremAgnt", "Integer")
                .PremUndr = GetValueOf(dt.Rows(i), "PremUndr", "Integer")
                .LpCovr = GetValueOf(dt.Rows(i), "LpCovr", "Integer")
                .OpCovr = GetValueOf(dt.Rows(i), "OpCovr", "Integer")
                .OtCovr = GetValueOf(dt.Rows(i), "OtCovr", "Integer")
                .SalePric = GetValueOf(dt.Rows(i), "SalePric", "Integer")
                .LoanAmt = GetValueOf(dt.Rows(i), "LoanAmt", "Integer")
                .MktAmt = GetValueOf(dt.Rows(i), "MktAmt", "Integer")
                .LpPrem = GetValueOf(dt.Rows(i), "LpPrem", "Integer")
                .LpXAgt = GetValueOf(dt.Rows(i), "LpXAgt", "Integer")
                .OpPrem = GetValueOf(dt.Rows(i), "OpPrem", "Integer")
                .OpXAgt = GetValueOf(dt.Rows(i), "OpXAgt", "Integer")
                .OtPrem = GetValueOf(dt.Rows(i), "OtPrem", "Integer")
                .OtXAgt = GetValueOf(dt.Rows(i), "OtXAgt", "Integer")
                .PolcType = GetValueOf(dt.Rows(i), "PolcType", "string")
                .UAgentNo = GetValueOf(dt.Rows(i), "UAgentNo", "string")
                If MSP.TrackingItems Is Nothing Then MSP.TrackingItems = New LocalTrackingItemCollection

                ' Runs after FirmFile is set, because the DisbPhases query filters on
                ' MSP.FirmFile.
                MSP.TrackingItems = GetLocalTrackingItemCollection(cnn, ProFormVersion, MSP)

                ' Must match the IsDemoMode test in GetSelectSql: in demo mode these columns are
                ' not selected, and reading them would raise in GetValueOf.
                If Not App.DataAccess.DataHost.MainForm.MyCompanySettings.IsDemoMode Then

                    .StatCmt = GetValueOf(dt.Rows(i), "StatCmt", "string")
                    .SettEmail = GetValueOf(dt.Rows(i), "SettEmail", "string")
                    .FirmCont = GetValueOf(dt.Rows(i), "FirmCont", "string")
                    ' StartsWith("STD12") covers both STD12MDB and STD12SQL; for a version
                    ' matching neither test, the email and contact fields are not set at all.
                    If ProFormVersion.ToUpper.StartsWith("STD12") Then
                        .MtbCont = GetValueOf(dt.Rows(i), "MtbCont", "string")
                        .LenCont = GetValueOf(dt.Rows(i), "LenCont", "string")
                        .UndCont = GetValueOf(dt.Rows(i), "UndCont", "string")
                        .SvrCont = GetValueOf(dt.Rows(i), "SvrCont", "string")
                        .MtbEmail = GetValueOf(dt.Rows(i), "MtbEmail", "string")
                        .LenEmail = GetValueOf(dt.Rows(i), "LenEmail", "string")
                        .UndEmail = GetValueOf(dt.Rows(i), "UndEmail", "string")
                        .SvrEmail = GetValueOf(dt.Rows(i), "SvrEmail", "string")
                        .Byr1Email = GetValueOf(dt.Rows(i), "Byr1Email", "string")
                        .Slr1Email = GetValueOf(dt.Rows(i), "Slr1Email", "string")
                        .LproEmail = GetValueOf(dt.Rows(i), "LproEmail", "string")
                        .Lofcemail = GetValueOf(dt.Rows(i), "Lofcemail", "string")
                        .Ag702Email = GetValueOf(dt.Rows(i), "Ag702Email", "string")
                        .Ag701Email = GetValueOf(dt.Rows(i), "Ag701Email", "string")
                        'We only need these for MDBs and SQL Based Servers
                    ElseIf ProFormVersion.ToUpper.StartsWith("LOADX") Then
                        ' For LOADX only these two email columns are mapped, even though the
                        ' SELECT list fetches the full contact and email set when not in demo
                        ' mode.
                        .Lofcemail = GetValueOf(dt.Rows(i), "Lofcemail", "string")
                        .LproEmail = GetValueOf(dt.Rows(i), "LproEmail", "string")
                    End If
                Else
                    ' In demo mode the placeholder text takes the place of the contact and email
                    ' columns, so these fields are never empty.
                    .StatCmt = "Not Reading from ProData for Demo Use."
                    .SettEmail = "Not Reading from ProData for Demo Use."
                    .FirmCont = "Not Reading from ProData for Demo Use."
                    ' Same version split as the live branch, except that the final Else here also
                    ' covers LOADX and any other version code.
                    If ProFormVersion.ToUpper.StartsWith("STD12") Then
                        .MtbCont = "Not Reading from ProData for Demo Use."
                        .MtbEmail = "Not Reading from ProData for Demo Use."
                        .LenCont = "Not Reading from ProData for Demo Use."
                        .LenEmail = "Not Reading from ProData for Demo Use."
                        .UndCont = "Not Reading from ProData for Demo Use."
                        .UndEmail = "Not Reading from ProData for Demo Use."
                        .SvrCont = "Not Reading from ProData for Demo Use."
                        .SvrEmail = "Not Reading from ProData for Demo Use."
                        .Byr1Email = "Not Reading from ProData for Demo Use."
                        .Slr1Email = "Not Reading from ProData for Demo Use."
                        .LproEmail = "Not Reading from ProData for Demo Use."
                        .Lofcemail = "Not Reading from ProData for Demo Use."
                        .Ag701Email = "Not Reading from ProData for Demo Use."
                        .Ag702Email = "Not Reading from ProData for Demo Use."
                        'We only need these for MDBs and SQL Based Servers

                    Else
                        ' For LOADX these are the only demo placeholders, which mirrors the two
                        ' columns mapped live for LOADX.
                        .LproEmail = "Not Reading from ProData for Demo Use."
                        .Lofcemail = "Not Reading from ProData for Demo Use."

                    End If
                End If


            End With 'Msp
            ' add to the coll
            If MSP.Entities Is Nothing Then MSP.Entities = New aEntityCollection

            ' Must run after the With block, because the entity list is built from the contact and
            ' email fields filled in above.
            MSP.Entities = GetEntitiesbyVersion(MSP, ProFormVersion)

            ' Rows are added in DataTable order, so the first entry matches the first row returned
            ' by the query.
            MySoftProDataCollectionToReturn.Add(MSP)

            ' prepare to read next row from datatable
        Next i

        ' Each returned record has had its own DisbPhases query and, for STD12SQL, its own
        ' aEntities query, so the cost grows with the number of rows.
        Return MySoftProDataCollectionToReturn
    End Function

    ''' <summary>
    ''' Builds the SELECT column list from PchFile for a version code. All three known versions
    ''' select the same columns, and an unknown version returns an empty string with no message.
    ''' </summary>
    Private Shared Function GetSelectSql(ByVal ProFormVersion As String) As String
        Dim sqlStr As String = ""
        Select Case ProFormVersion.ToUpper
            Case "STD12MDB"
                ' The list starts with the identifying and property columns; the contact and email
                ' block goes after BLegal only when demo mode is off.
                sqlStr = "SELECT FirmFile, FilePath" &
                                ",ByrName" &
                                ",SlrName" &
                                ",LoanNumb" &
                                ",LenName" &
                                ",PropStre" &
                                ",PropCity" &
                                ",StateLet" &
                                ",PropZIP" &
                                ",County" &
                                ",BLegal "
                ' Leaves out the 17 contact and email columns in demo mode; MapToObject skips
                ' reading the same columns under the same flag.
                If Not App.DataAccess.DataHost.MainForm.MyCompanySettings.IsDemoMode Then
                    sqlStr &= ",StatCmt" &
                                ",SettEmail" &
                                ",FirmCont" &
                                ",MtbCont" &
                                ",LenCont" &
                                ",UndCont" &
                                ",SvrCont"
                    sqlStr &= ",MtbEmail" &
                                ",LenEmail" &
                                ",UndEmail" &
                                ",SvrEmail" &
                                ",Byr1Email" &
                                ",Slr1Email"
                    sqlStr &= ",LproEmail" &
                                ",Lofcemail" &
                                ",Ag702Email" &
                                ",Ag701Email"
                End If
                ' Always selected, whatever the mode; every name MapToObject reads outside the
                ' demo split has to be present in this list.
                sqlStr &= ",LoanPrcr" &
                                ",ByrAtNam" &
                                ",SlrAtNam" &
                                ",Ag701Nam" &
                                ",Ag701Frm" &
                                ",Ag702Nam" &
                                ",Ag702Frm" &
                                ",Examiner" &
                                ",Closer" &
                                ",Escrower" &
                                ",SettStat" &
                                ",SettDate" &
                                ",OrdDate" &
                                ",ClosDate" &
                                ",LocWho" &
                                ",ExportedToPT" &
                                ",ExportedToP1" &
                                ",RealECTransID" &
                                ",IsEQC" &
                                ",DisDate" &
                                ",LPNum" &
                                ",OPNum" &
                                ",OTNum" &
                                ",GFE" &
                                ",RecvBy" &
                                ",Office" &
                                ",LocWhy" &
                                ",SetPlac1" &
                                ",SetPlac2" &
                                ",Constn" &
                                ",CashSale" &
                                ",PurcRefi" &
                                ",MktSourc" &
                                ",ProdCode" &
                                ",LoanOfcr" &
                                ",LenCmt" &
                                ",SvrName" &
                                ",MtbName" &
                                ",MtbCmt" &
                                ",BillTo" &
                                ",BillAd1" &
                                ",BillAd2" &
                                ",CusRefNo" &
                                ",ByrBrief" &
                                ",SlrBrief" &
                                ",SettTime" &
                                ",PrevTime" &
                                ",LocTime" &
                                ",LocDate" &
                                ",PrevDate" &
                                ",LApprove" &
                                ",LComitEx" &
                                ",LastModDate" &
                                ",LastModTime" &
                                ",LastModBy" &
                                ",UndName" &
                                ",InvDate" &
                                ",DueDate" &
                                ",SvrCmt" &
                                ",Template" &
                                ",InvTot" &
                                ",PaidAmt" &
                                ",BalDue" &
                                ",PrevFace" &
                                ",TotPrem" &
                                ",PremAgnt" &
                                ",PremUndr" &
                                ",LpCovr" &
                                ",OpCovr" &
                                ",OtCovr" &
                                ",SalePric" &
                                ",LoanAmt" &
                                ",MktAmt" &
                                ",LpPrem" &
                                ",LpXAgt" &
                                ",OpPrem" &
                                ",OpXAgt" &
                                ",OtPrem" &
                                ",OtXAgt" &
                                ",PolcType" &
                                ",UAgentNo" &
                                " FROM PchFile"
            ' Same text as the STD12MDB branch, column for column, including the demo-mode split.
            Case "LOADX"
                sqlStr = "SELECT FirmFile, FilePath" &
                                ",ByrName" &
                                ",SlrName" &
                                ",LoanNumb" &
                                ",LenName" &
                                ",PropStre" &
                                ",PropCity" &
                                ",StateLet" &
                                ",PropZIP" &
                                ",County" &
                                ",BLegal "
                If Not App.DataAccess.DataHost.MainForm.MyCompanySettings.IsDemoMode Then
                    sqlStr &= ",StatCmt" &
                                ",SettEmail" &
                                ",FirmCont" &
                                ",MtbCont" &
                                ",LenCont" &
                                ",UndCont" &
                                ",SvrCont"
                    sqlStr &= ",MtbEmail" &
                                ",LenEmail" &
                                ",UndEmail" &
                                ",SvrEmail" &
                                ",Byr1Email" &
                                ",Slr1Email"
                    sqlStr &= ",LproEmail" &
                                ",Lofcemail" &
                                ",Ag702Email" &
                                ",Ag701Email"
                End If
                sqlStr &= ",LoanPrcr" &
                                ",ByrAtNam" &
                                ",SlrAtNam" &
                                ",Ag701Nam" &
                                ",Ag701Frm" &
                                ",Ag702Nam" &
                                ",Ag702Frm" &
                                ",Examiner" &
                                ",Closer" &
                                ",Escrower" &
                                ",SettStat" &
                                ",SettDate" &
                                ",OrdDate" &
                                ",ClosDate" &
                                ",LocWho" &
                                ",ExportedToPT" &
                                ",ExportedToP1" &
                                ",RealECTransID" &
                                ",IsEQC" &
                                ",DisDate" &
                                ",LPNum" &
                                ",OPNum" &
                                ",OTNum" &
                                ",GFE" &
                                ",RecvBy" &
                                ",Office" &
                                ",LocWhy" &
                                ",SetPlac1" &
                                ",SetPlac2" &
                                ",Constn" &
                                ",CashSale" &
                                ",PurcRefi" &
                                ",MktSourc" &
                                ",ProdCode" &
                                ",LoanOfcr" &
                                ",LenCmt" &
                                ",SvrName" &
                                ",MtbName" &
                                ",MtbCmt" &
                                ",BillTo" &
                                ",BillAd1" &
                                ",BillAd2" &
                                ",CusRefNo" &
                                ",ByrBrief" &
                                ",SlrBrief" &
                                ",SettTime" &
                                ",PrevTime" &
                                ",LocTime" &
                                ",LocDate" &
                                ",PrevDate" &
                                ",LApprove" &
                                ",LComitEx" &
                                ",LastModDate" &
                                ",LastModTime" &
                                ",LastModBy" &
                                ",UndName" &
                                ",InvDate" &
                                ",DueDate" &
                                ",SvrCmt" &
                                ",Template" &
                                ",InvTot" &
                                ",PaidAmt" &
                                ",BalDue" &
                                ",PrevFace" &
                                ",TotPrem" &
                                ",PremAgnt" &
                                ",PremUndr" &
                                ",LpCovr" &
                                ",OpCovr" &
                                ",OtCovr" &
                                ",SalePric" &
                                ",LoanAmt" &
                                ",MktAmt" &
                                ",LpPrem" &
                                ",LpXAgt" &
                                ",OpPrem" &
                                ",OpXAgt" &
                                ",OtPrem" &
                                ",OtXAgt" &
                                ",PolcType" &
                                ",UAgentNo" &
                                " FROM PchFile"
            ' Same columns again; here the contact and email block is one concatenation instead of
            ' three.
            Case "STD12SQL"
                sqlStr = "SELECT FirmFile, FilePath" &
                                ",ByrName" &
                                ",SlrName" &
                                ",LoanNumb" &
                                ",LenName" &
                                ",PropStre" &
                                ",PropCity" &
                                ",StateLet" &
                                ",PropZIP" &
                                ",County" &
                                ",BLegal "
                ' Demo mode drops the same 17 contact and email columns as in the other branches.
                If Not App.DataAccess.DataHost.MainForm.MyCompanySettings.IsDemoMode Then
                    sqlStr &= ",StatCmt" &
                                ",SettEmail" &
                                ",FirmCont" &
                                ",MtbCont" &
                                ",LenCont" &
                                ",UndCont" &
                                ",SvrCont" &
                                ",MtbEmail" &
                                ",LenEmail" &
                                ",UndEmail" &
                                ",SvrEmail" &
                                ",Byr1Email" &
                                ",Slr1Email" &
                                ",LproEmail" &
                                ",Lofcemail" &
                                ",Ag702Email" &
                                ",Ag701Email"
                End If
                sqlStr &= ",LoanPrcr" &
                                ",ByrAtNam" &
                                ",SlrAtNam" &
                                ",Ag701Nam" &
                                ",Ag701Frm" &
                                ",Ag702Nam" &
                                ",Ag702Frm" &
                                ",Examiner" &
                                ",Closer" &
                                ",Escrower" &
                                ",SettStat" &
                                ",SettDate" &
                                ",OrdDate" &
                                ",ClosDate" &
                                ",LocWho" &
                                ",ExportedToPT" &
                                ",ExportedToP1" &
                                ",RealECTransID" &
                                ",IsEQC" &
                                ",DisDate" &
                                ",LPNum" &
                                ",OPNum" &
                                ",OTNum" &
                                ",GFE" &
                                ",RecvBy" &
                                ",Office" &
                                ",LocWhy" &
                                ",SetPlac1" &
                                ",SetPlac2" &
                                ",Constn" &
                                ",CashSale" &
                                ",PurcRefi" &
                                ",MktSourc" &
                                ",ProdCode" &
                                ",LoanOfcr" &
                                ",LenCmt" &
                                ",SvrName" &
                                ",MtbName" &
                                ",MtbCmt" &
                                ",BillTo" &
                                ",BillAd1" &
                                ",BillAd2" &
                                ",CusRefNo" &
                                ",ByrBrief" &
                                ",SlrBrief" &
                                ",SettTime" &
                                ",PrevTime" &
                                ",LocTime" &
                                ",LocDate" &
                                ",PrevDate" &
                                ",LApprove" &
                                ",LComitEx" &
                                ",LastModDate" &
                                ",LastModTime" &
                                ",LastModBy" &
                                ",UndName" &
                                ",InvDate" &
                                ",DueDate" &
                                ",SvrCmt" &
                                ",Template" &
                                ",InvTot" &
                                ",PaidAmt" &
                                ",BalDue" &
                                ",PrevFace" &
                                ",TotPrem" &
                                ",PremAgnt" &
                                ",PremUndr" &
                                ",LpCovr" &
                                ",OpCovr" &
                                ",OtCovr" &
                                ",SalePric" &
                                ",LoanAmt" &
                                ",MktAmt" &
                                ",LpPrem" &
                                ",LpXAgt" &
                                ",OpPrem" &
                                ",OpXAgt" &
                                ",OtPrem" &
                                ",OtXAgt" &
                                ",PolcType" &
                                ",UAgentNo" &
                                " FROM PchFile"
        End Select
        ' An unknown version gives "", so the command sent is just the WHERE predicate;
        ' GetConnString has normally failed before this matters.
        Return sqlStr

    End Function

    ''' <summary>
    ''' Builds the contact entities for one record: from its own fields for STD12MDB and LOADX, and
    ''' from the aEntities table plus two loan contacts for STD12SQL. A Nothing record gives an
    ''' empty collection. The caller assigns the result to msp.Entities.
    ''' </summary>
    Public Function GetEntitiesbyVersion(ByVal msp As MySoftProData, ByVal ProFormVersion As String) As aEntityCollection
        Dim myaEntityCollection As New aEntityCollection
        If msp IsNot Nothing Then

            ' Makes sure msp.Entities is not Nothing while the entities are being built; the
            ' returned collection is a separate object.
            If msp.Entities Is Nothing Then msp.Entities = New aEntityCollection

            Dim d As aEntity
            ' Upper-casing the code keeps the branch choice in step with GetConnString and
            ' GetSelectSql.
            Select Case ProFormVersion.ToUpper
                Case "STD12MDB"
                    myaEntityCollection = GetSTD12MDBEntities(msp, ProFormVersion)
                Case "LOADX"
                    ' LOADX reuses the field-based builder, so entries whose contact or email
                    ' fields were never mapped for LOADX still get added, with whatever values
                    ' those fields hold.
                    myaEntityCollection = GetSTD12MDBEntities(msp, ProFormVersion)
                Case "STD12SQL"

                    ' Opens its own STD12SQL connection, separate from the one the caller is
                    ' mapping on, and reads only Agent and AgentE22 rows for this FirmFile.
                    myaEntityCollection = GetaENTsFromaContactAndVendorList(msp)

                    ' The loan officer and loan processor entries come from the record's own
                    ' fields and are appended after the table rows.
                    For Each d In GetEntityPhoneContactsFromPCCList(msp, ProFormVersion)
                        myaEntityCollection.Add(d)

                    Next d

                ' An unknown version shows a message and falls through to return the empty
                ' collection.
                Case Else
                    Dim reply As MsgBoxResult = MsgBox("Fatal error -- Cannot get Entities for Version " & ProFormVersion.ToUpper)
            End Select
        End If
        ' When msp is Nothing, this returns the empty collection created at the top.
        GetEntitiesbyVersion = myaEntityCollection
    End Function

    ''' <summary>
    ''' Adds exactly two entities, loan officer and loan processor, both named with the lender name;
    ''' the version argument is not used.
    ''' </summary>
    Private Shared Function GetEntityPhoneContactsFromPCCList(ByVal MSP As MySoftProData, ByVal ProFormVersion As String) As aEntityCollection
        Dim myaEntityCollection As New aEntityCollection
        Call AddEntity(myaEntityCollection, MSP.LenName, MSP.LoanOfcr, MSP.Lofcemail, "LenderLoanOfficerContact", MSP.FirmFile)
        Call AddEntity(myaEntityCollection, MSP.LenName, MSP.LoanPrcr, MSP.LproEmail, "LenderLoanProccessorContact", MSP.FirmFile)
        Return myaEntityCollection
    End Function

    ''' <summary>
    ''' Copies each row of an aEntities result into an aEntity in row order, trimming every column.
    ''' Null columns become "", since DBNull converts to an empty string.
    ''' </summary>
    Private Shared Function GetaENTsFromaEntitiesTable(ByVal dt As DataTable) As aEntityCollection
        Dim myaEntityCollection As New aEntityCollection
        ' The same object is filled, added and then replaced per row, so each entry in the
        ' collection is distinct.
        Dim myENT As New aEntity
        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            ' Each listed column must exist in the table, or the row indexer raises; the query in
            ' GetaENTsFromaContactAndVendorList selects all of them.
            myENT.EntAdr1 = dt.Rows(i)("EntAdr1").ToString.Trim
            myENT.EntAdr2 = dt.Rows(i)("EntAdr2").ToString.Trim
            myENT.EntCode = dt.Rows(i)("EntCode").ToString.Trim
            myENT.EntContact = dt.Rows(i)("EntContact").ToString.Trim
            myENT.EntEmail = dt.Rows(i)("EntEmail").ToString.Trim
            myENT.EntFax = dt.Rows(i)("EntFax").ToString.Trim
            myENT.EntHome = dt.Rows(i)("EntHome").ToString.Trim
            myENT.EntMbl = dt.Rows(i)("EntMbl").ToString.Trim
            myENT.EntName = dt.Rows(i)("EntName").ToString.Trim
            myENT.EntNotes = dt.Rows(i)("EntNotes").ToString.Trim
            myENT.EntPgr = dt.Rows(i)("EntPgr").ToString.Trim
            myENT.EntWork = dt.Rows(i)("EntWork").ToString.Trim
            myENT.EntType = dt.Rows(i)("EntType").ToString.Trim
            myENT.FirmFile = dt.Rows(i)("FirmFile").ToString.Trim
            myaEntityCollection.Add(myENT)
            myENT = New aEntity
        Next
        Return myaEntityCollection
    End Function

    ''' <summary>
    ''' Build a aEntityCollection With Entitytypes For the Agents22
    ''' </summary>
    ''' <param name="s"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetaENTsFromaContactAndVendorList(ByVal s As MySoftProData) As aEntityCollection
        'Note This Method needs to only be called for and working against a  SQL base pro data
        Dim myEntityCollection As New aEntityCollection
        ' This method always connects with the STD12SQL settings, whatever version the caller is
        ' using.
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim myDBPHList As String

        cnn = GetConnString("STD12SQL")
        cnn.Open()
        cmd.Connection = cnn
        Dim da As New OleDbDataAdapter
        Dim dt As New DataTable
        ' For FirmFile A1 the filter reads WHERE Entitytype IN ('Agent','AgentE22') AND FirmFile =
        ' 'A1'; note that the filter uses Entitytype while the selected column is EntType.
        myDBPHList = "SELECT" & _
                     " EntAdr1" & _
                     ", EntAdr2" & _
                     ", EntCode" & _
                     ", EntContact" & _
                     ", EntEmail" & _
                     ", EntFax" & _
                     ", EntHome" & _
                     ", EntMbl" & _
                     ", EntName" & _
                     ", EntNotes" & _
                     ", EntPgr" & _
                     ", EntWork" & _
                     ", EntType" & _
                     ", FirmFile" & _
                      " FROM aEntities " & _
                       " WHERE Entitytype IN ('Agent','AgentE22') AND" & _
                  " FirmFile = '" & Replace(s.FirmFile, "'", "''") & "';"

        cmd.CommandText = myDBPHList

        da.SelectCommand = cmd
        Dim ssss As Integer = da.Fill(dt)
        ' Mapping happens before the adapter and table are disposed, since the collection is built
        ' from dt's rows.
        myEntityCollection = GetaENTsFromaEntitiesTable(dt)
        da.Dispose() : dt.Dispose()
        ' Not reached if the query raises; the exception propagates to MapToObject's caller.
        cnn.Close()

        Return myEntityCollection
    End Function

    ''' <summary>
    ''' Always adds ten entities in a fixed order: mortgage broker, first lender, underwriter,
    ''' servicer, agents 701 and 702, buyer, seller, loan officer and loan processor. Entries are
    ''' added even when all their fields are empty, and the version argument is not used.
    ''' </summary>
    Public Shared Function GetSTD12MDBEntities(ByVal s As MySoftProData, ByVal ProFormVersion As String) As aEntityCollection
        Dim myaEntityCollection As New aEntityCollection
        ' The argument order is name, contact, email, type, FirmFile, matching the AddEntity
        ' signature.
        Call AddEntity(myaEntityCollection, s.MtbName, s.MtbCont, s.MtbEmail, "MortgageBrokerContact", s.FirmFile)
        Call AddEntity(myaEntityCollection, s.LenName, s.LenCont, s.LenEmail, "FirstLenderContact", s.FirmFile)
        Call AddEntity(myaEntityCollection, s.UndName, s.UndCont, s.UndEmail, "UnderwriterContact", s.FirmFile)
        Call AddEntity(myaEntityCollection, s.SvrName, s.SvrCont, s.SvrEmail, "ServicerContact", s.FirmFile)
        Call AddEntity(myaEntityCollection, s.Ag701Frm, s.Ag701Nam, s.Ag701Email, "Agent701", s.FirmFile)
        Call AddEntity(myaEntityCollection, s.Ag702Frm, s.Ag702Nam, s.Ag702Email, "Agent702", s.FirmFile)
        ' Buyer and seller pass the same name as both name and contact, since the record holds no
        ' separate contact field for them.
        Call AddEntity(myaEntityCollection, s.ByrName, s.ByrName, s.Byr1Email, "BuyerTeaserCard", s.FirmFile)
        Call AddEntity(myaEntityCollection, s.SlrName, s.SlrName, s.Slr1Email, "SellerTeaserCard", s.FirmFile)
        Call AddEntity(myaEntityCollection, s.LenName, s.LoanOfcr, s.Lofcemail, "LenderLoanOfficerContact", s.FirmFile)
        Call AddEntity(myaEntityCollection, s.LenName, s.LoanPrcr, s.LproEmail, "LenderLoanProccessorContact", s.FirmFile)
        Return myaEntityCollection
    End Function

    ''' <summary>
    ''' Appends one new aEntity holding the given name, contact, email, type and FirmFile. Nothing
    ''' is checked or trimmed, so empty or Nothing values are stored as given.
    ''' </summary>
    Private Shared Sub AddEntity(ByRef aEntityCollectionToReturn As aEntityCollection, ByVal Name As String, ByVal Contact As String, ByVal Email As String, ByVal Type As String, ByVal FirmFile As String)

        ' A new object per call keeps the entities in the collection independent of one another.
        Dim MyENT As New aEntity

        MyENT.EntContact = Contact
        MyENT.EntName = Name
        MyENT.EntType = Type
        MyENT.EntEmail = Email

        MyENT.FirmFile = FirmFile

        ' Only Add is called, so the caller's collection reference stays the same even though it
        ' is passed ByRef.
        aEntityCollectionToReturn.Add(MyENT)
    End Sub


End Class
End Namespace
