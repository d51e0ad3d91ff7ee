' Manages the shared setup directory and the CompanySetup settings stored in it. GetCustomSettings
' looks for the directory first in the caller's object, then in the current user's registry, and
' last by asking the user with a folder dialog. A newly chosen folder is saved to the registry and
' seeded from the program folder by CopySharedFiles. OblaTiaSetup.xml is then read with
' XmlSerializer, or defaults are built, and SaveXML writes the object back to the same file.
' ProFormDatabaseInformation reads connection details from other registry keys.
Imports System.Runtime.Serialization.Formatters.Binary
Public Class SetupTools

    ''' <summary>
    ''' Makes a deep copy by serializing obj to memory and reading it back. obj and everything it
    ''' references must be serializable by BinaryFormatter, otherwise Serialize throws and nothing
    ''' here catches it. The 1000 is only an initial capacity, and the stream grows as needed.
    ''' </summary>
    Public Function CloneObject(ByVal obj As Object) As Object
        ' Create Memory Stream for temp storage
        Dim mStream As New System.IO.MemoryStream(1000)
        ' Create Formatter to move object contents to and from a stream. 
        Dim bFormatter As New BinaryFormatter
        ' Serialize the object into a binary form in the stream. 
        bFormatter.Serialize(mStream, obj)
        ' Rewinds to the start. Without this, Deserialize would begin reading at the end of the
        ' data just written.
        mStream.Seek(0, System.IO.SeekOrigin.Begin)
        ' Create an independent (deep copy) object
        Dim returnobject As Object = bFormatter.Deserialize(mStream)
        mStream.Close()
        ' Return new object
        Return returnobject
    End Function

    ''' <summary>
    ''' Copies from the program folder to setup.SharedDirectoryBox.Text when the program folder's
    ''' OblaTiaSetup.xml is newer. A missing shared copy reports a very early fixed time, so it always counts as older.
    ''' When the shared setup file already exists, only the report and image files are refreshed.
    ''' </summary>
    Public Sub CheckForUpdate(ByVal setup As Setup)
        Dim NewDeployDir As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
        ' Guarantees a trailing backslash so that appending the file name forms a valid path, for
        ' example C:\App becoming C:\App\OblaTiaSetup.xml.
        If Not NewDeployDir.EndsWith("\") Then
            NewDeployDir &= "\"
        End If
        If System.IO.File.Exists(NewDeployDir & "OblaTiaSetup.xml") Then
            If System.IO.File.GetLastWriteTime(NewDeployDir & "OblaTiaSetup.xml") > System.IO.File.GetLastWriteTime(setup.SharedDirectoryBox.Text & "\OblaTiaSetup.xml") Then
                ' A VB string comparison with an empty string is true only for non-empty text. An
                ' empty box therefore never reaches CopySharedFiles, even when the timestamp test
                ' passed.
                If setup.SharedDirectoryBox.Text > "" Then
                    CopySharedFiles(NewDeployDir, setup.SharedDirectoryBox.Text)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' CreateDirectory also succeeds when the folder already exists, so repeat calls are harmless.
    ''' failed is set to True only when the folder is still missing afterwards, and callers show
    ''' msg only then.
    ''' </summary>
    Private Shared Sub CreateDirPath(ByVal path As String, ByVal NewDir As String, ByRef msg As String, ByRef failed As Boolean)
        ' path must already end with a backslash, because NewDir is appended directly.
        ' CopySharedFiles passes a normalized directory.
        System.IO.Directory.CreateDirectory(path & NewDir)

        If Not System.IO.Directory.Exists(path & NewDir) Then
            msg &= vbLf & "Directory not created: " & NewDir & " on " & path
            failed = True
        End If
    End Sub

    ''' <summary>
    ''' CopyFile takes the source first, so files go from OldDir to NewDir. Any failure sets failed
    ''' to True and adds a line to msg.
    ''' </summary>
    Private Sub CopyFileType(ByVal FileName As String, ByRef msg As String, ByRef failed As Boolean, ByVal NewDir As String, ByVal OldDir As String)
        ' CopyFile returns False when the source is missing, when File.Copy throws (after CopyFile
        ' shows its own message), or when the target is still absent after the copy.
        If CopyFile(OldDir, NewDir, FileName) = False Then
            msg &= vbLf & FileName & " not copied" & " which is in " & NewDir & " to " & OldDir
            failed = True
        End If
    End Sub

    ''' <summary>
    ''' The setup file and TitleDB are copied only when NewDir has no OblaTiaSetup.xml yet, so an
    ''' existing shared setup is never replaced. Reports and ImageAttachments files are copied every
    ''' time and overwrite existing ones.
    ''' </summary>
    Public Sub CopySharedFiles(ByVal OldDir As String, ByVal NewDir As String)
        ' Both directories are checked before any disk access. Each one then gets a trailing
        ' backslash so file names can simply be appended.
        If String.IsNullOrEmpty(OldDir) Then
            Throw New ArgumentException("Argument is null or empty", "OldDir")
        End If
        If String.IsNullOrEmpty(NewDir) Then
            Throw New ArgumentException("Argument is null or empty", "NewDir")
        End If
        Dim OldDirectory, NewDirectory As String
        OldDirectory = OldDir
        If Not OldDirectory.EndsWith("\") Then OldDirectory &= "\"
        NewDirectory = NewDir
        If Not NewDirectory.EndsWith("\") Then NewDirectory &= "\"

        ' filetocreate always holds the file or folder being handled, so the Catch message can
        ' name the step that failed.
        Dim filetocreate As String = "OblaTiaSetup.xml"
        Try
            Dim msg As String = ""
            Dim failed As Boolean = False
            If Not System.IO.File.Exists(NewDirectory & filetocreate) Then
                CopyFileType(filetocreate, msg, failed, NewDirectory, OldDirectory)
                ' The TitleDB folder must exist before DefaultView.xml is copied into it,
                ' otherwise that copy would fail because the target directory is missing.
                filetocreate = "TitleDB"
                CreateDirPath(NewDirectory, filetocreate, msg, failed) 'Create New Directory
                filetocreate = "TitleDB\DefaultView.xml"
                CopyFileType(filetocreate, msg, failed, NewDirectory, OldDirectory) 'From Default to Shared
            Else
                MsgBox("The " & NewDirectory & " file exist.  The Software will continue to run using this file", MsgBoxStyle.OkOnly, "Shared Files")
            End If
            filetocreate = "Reports"
            CreateDirPath(NewDirectory, filetocreate, msg, failed)
            'Old folder to new folder copy missing files
            Dim localreportdirectory As String = NewDirectory & filetocreate & "\"
            Dim localimagedirectory As String
            Dim remotedirectory As String = OldDirectory & "Reports\"

            filetocreate = "HUDduplicatedItems.xml"
            CopyFileType(filetocreate, msg, failed, localreportdirectory, remotedirectory)
            filetocreate = "HUDItems.xml"
            CopyFileType(filetocreate, msg, failed, localreportdirectory, remotedirectory)
            filetocreate = "HUDItemSeller.xml"
            CopyFileType(filetocreate, msg, failed, localreportdirectory, remotedirectory)

            filetocreate = "ImageAttachments"
            CreateDirPath(NewDirectory, filetocreate, msg, failed)

            'Old folder to new folder copy missing files

            localimagedirectory = NewDirectory & filetocreate & "\"
            remotedirectory = OldDirectory & "ImageAttachments\"
            filetocreate = "hud_combined.png" 'Images
            CopyFileType(filetocreate, msg, failed, localimagedirectory, remotedirectory)
            filetocreate = "CreditMasks.png"
            CopyFileType(filetocreate, msg, failed, localimagedirectory, remotedirectory)
            ' Failures are collected in msg instead of stopping the run. Every remaining step is
            ' still attempted, and the user sees one combined message at the end.
            If failed Then
                msg = msg.Insert(0, "There was a problem copying shared files.  Check the permissions and that all files are present in the FB (Or Remote) folder:" & vbLf)
                MsgBox(msg)
            End If
        Catch ex As Exception
            MsgBox("There was an error with copying the files:" & ex.Message & vbLf & _
                 "From " & OldDirectory & " To " & NewDirectory & vbLf & _
                   "FileType:" & filetocreate & vbLf & _
                     ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns Object. If the dialog is cancelled,
    ''' InitialPath comes back unchanged; GetCustomSettings passes Nothing, so a cancel there yields
    ''' Nothing.
    ''' </summary>
    Public Shared Function GetFolderName(ByVal Description As String, ByVal RootFolder As System.Environment.SpecialFolder, ByVal InitialPath As String)
        Dim folderResult As String = InitialPath
        Using fbrowse As New FolderBrowserDialog()
            fbrowse.RootFolder = RootFolder
            fbrowse.SelectedPath = InitialPath
            fbrowse.Description = Description
            fbrowse.ShowNewFolderButton = True
            If fbrowse.ShowDialog = DialogResult.OK Then
                folderResult = fbrowse.SelectedPath
            End If
        End Using
        Return folderResult
    End Function

    ''' <summary>
    ''' ByRef changes the caller's variable. Because the registry methods take MainKey ByVal, only
    ''' their local copy changes.
    ''' </summary>
    Private Sub AddSlashIfMissing(ByRef KeyName As String)
        If Not KeyName.EndsWith("\") Then KeyName &= "\"
    End Sub

    ''' <summary>
    ''' Writes under HKEY_CURRENT_USER\SOFTWARE, creating the key if it is missing. For example,
    ''' Solvotia_OblaTia becomes SOFTWARE\Solvotia_OblaTia\. Any exception turns into a False result
    ''' instead of being thrown.
    ''' </summary>
    Private Function SaveRegistryValue(ByVal MainKey As String, ByVal Name As String, ByVal Value As String) As Boolean
        AddSlashIfMissing(MainKey)

        Dim SubKeyCurrent As String = "SOFTWARE\" & MainKey
        Try
            Dim srk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SubKeyCurrent)
            srk.SetValue(Name, Value)
            srk.Close()
            Microsoft.Win32.Registry.CurrentUser.Close()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' A missing key makes OpenSubKey return Nothing, so calling GetValue throws and the empty
    ''' Catch leaves Value as "".
    ''' </summary>
    Private Function GetRegistryValue(ByVal MainKey As String, ByVal Name As String) As String
        Dim Value As String = ""
        AddSlashIfMissing(MainKey)
        Dim SubKeyCurrent As String = "SOFTWARE\" & MainKey
        Try
            Dim srk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SubKeyCurrent)
            Value = srk.GetValue(Name)
            srk.Close()
            Microsoft.Win32.Registry.CurrentUser.Close()
        Catch ex As Exception
        End Try
        ' A missing value makes GetValue return Nothing. VB treats Nothing as equal to "", so this
        ' branch also returns "" in that case.
        If Value <> "" Then
            Return Value
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Only cosetup.SharedDirectory is read, and a new CompanySetup is always returned, or Nothing.
    ''' A SharedDirectory that is empty but not Nothing skips the registry lookup and the folder
    ''' dialog.
    ''' </summary>
    Public Function GetCustomSettings(ByRef cosetup As CompanySetup) As CompanySetup
        Dim co As New CompanySetup
        Dim LocalCustomSettings As String = cosetup.SharedDirectory
        If LocalCustomSettings Is Nothing Then
            LocalCustomSettings = GetRegistryValue("Solvotia_OblaTia", "SharedDirectory")
            ' GetRegistryValue never returns Nothing, so this branch runs when the registry value is empty.
            If LocalCustomSettings Is Nothing Or LocalCustomSettings = "" Then
                Dim oldlocal As String = LocalCustomSettings
                Dim Description As String = "Choose a location for your shared install directory that will have the settings/images/and other files that need to be shared:"
                Description &= vbCrLf & "1. This should be a shared drive that is used in your network configuration."
                Description &= vbCrLf & "2. Put in the Mapped Drive, not the server path. (Example:  H:\OblaTiaData\   '\\SERVER\Oblatia\' would not work"
                LocalCustomSettings = GetFolderName(Description, Environment.SpecialFolder.MyComputer, Nothing)
                ' Nothing compares equal to "" in VB. A cancelled dialog therefore saves nothing
                ' and copies nothing, and the Nothing result then reaches the final error branch.
                If LocalCustomSettings <> oldlocal Then
                    SaveRegistryValue("Solvotia_OblaTia", "SharedDirectory", LocalCustomSettings)
                    ' Seeds the chosen folder from the program's own folder, which is the same
                    ' source that CheckForUpdate uses.
                    CopySharedFiles(System.IO.Path.GetDirectoryName(Application.ExecutablePath), LocalCustomSettings)
                End If
            End If
        End If
        If Not LocalCustomSettings Is Nothing Then
            If LocalCustomSettings.EndsWith("\") Then
                LocalCustomSettings &= "OblaTiaSetup.xml"
            Else
                LocalCustomSettings &= "\OblaTiaSetup.xml"
            End If
            ' When the file exists but cannot be deserialized, the user is told, and co stays the
            ' blank object created at the start, not the defaults built in the Else branch.
            If System.IO.File.Exists(LocalCustomSettings) Then
                Dim myStreamReader As New System.IO.StreamReader(LocalCustomSettings)
                Dim serializer As New System.Xml.Serialization.XmlSerializer(co.GetType)
                Try
                    co = CType(serializer.Deserialize(myStreamReader), CompanySetup)
                Catch ex As Exception
                    MsgBox("The Oblatia Setup file is corrupt:" + ex.Message)
                End Try
                myStreamReader.Close()
            Else 'This will create a default setup
                ' Defaults are used only when no setup file exists. SmtpPort can be set directly
                ' because EmailSetupCompany creates its object on first read.
                co.TimePurchaseDelta = 60
                co.TimeRefiDelta = 30
                co.EmailSetupCompany.SmtpPort = "25"
                ' Strips the file name back off. For example, "S:\Data\OblaTiaSetup.xml" gives
                ' "S:\Data". No file is written here; SaveXML does that.
                co.SharedDirectory = LocalCustomSettings.Substring(0, LocalCustomSettings.LastIndexOf("\"))
                co.ReportText = My.Resources.ReportText.ToString
                co.ItemText = "Default Text"
            End If
        Else
            MsgBox("The OblaTiaSetup.xml file is missing from all sources.  Please Contact Support." & vbLf & "Application will Exit.", MsgBoxStyle.Exclamation)
            co = Nothing
        End If
        Return co
    End Function
    ''' <summary>
    ''' Saves the registry value first, then overwrites OblaTiaSetup.xml in SharedDirectory.
    ''' SharedDirectory must not be Nothing. Write errors are not caught and reach the caller.
    ''' </summary>
    Public Function SaveXML(ByVal theXML As CompanySetup) As Boolean
        ' The registry is updated before the file is written, so the registry points at the new
        ' directory even if the write below then fails.
        SaveRegistryValue("Solvotia_OblaTia", "SharedDirectory", theXML.SharedDirectory)
        Dim LocalCustomSettings As String = theXML.SharedDirectory
        If LocalCustomSettings.EndsWith("\") Then
            LocalCustomSettings &= "OblaTiaSetup.xml"
        Else
            LocalCustomSettings &= "\OblaTiaSetup.xml"
        End If
        ' StreamWriter replaces any existing file rather than appending to it.
        Dim myStreamWriter As New System.IO.StreamWriter(LocalCustomSettings)
        Dim serializer As New System.Xml.Serialization.XmlSerializer(theXML.GetType)
        ' Serialize text to a file.
        serializer.Serialize(myStreamWriter, theXML)
        myStreamWriter.Close()
        Return True
    End Function

    ''' <summary>
    ''' Builds two sample rules, each with two match values. Assigning a new
    ''' MatchValueListCollection is not strictly needed, since the UpdateItems getter would create
    ''' one on first read.
    ''' </summary>
    Public Function NewSetupData() As CustomDisplayCollection
        Dim CDC As New CustomDisplayCollection
        Dim cd As New CustomDisplay
        cd.Master = "Transaction Type"
        cd.PropertyToControl = "cbTransType"
        Dim mv As New MatchValueList
        mv.MatchValue = "Purchase"
        mv.PropertyToApply = "Show"
        cd.UpdateItems = New MatchValueListCollection
        cd.UpdateItems.Add(mv)
        mv = New MatchValueList
        mv.MatchValue = "Refinance"
        mv.PropertyToApply = "Hide"
        cd.UpdateItems.Add(mv)
        CDC.Add(cd)
        cd = New CustomDisplay
        cd.Master = "Type of Loan"
        cd.PropertyToControl = "RadBtnAll"
        mv = New MatchValueList
        mv.MatchValue = "Conventional"
        mv.PropertyToApply = "Show"
        cd.UpdateItems = New MatchValueListCollection
        cd.UpdateItems.Add(mv)
        mv = New MatchValueList
        mv.MatchValue = "FHA"
        mv.PropertyToApply = "Hide"
        cd.UpdateItems.Add(mv)
        CDC.Add(cd)
        Return CDC
    End Function

    ''' <summary>
    ''' path and outpath are joined directly to Name, so both must end with a backslash. Name may
    ''' include a subfolder, such as TitleDB\DefaultView.xml. True means the source existed and the
    ''' target exists after an overwriting copy.
    ''' </summary>
    Public Function CopyFile(ByVal path As String, ByVal outpath As String, ByVal Name As String) As Boolean
        Dim newfile = True

        Dim f As String = path & Name
        Dim f1 As String = outpath & Name
        If System.IO.File.Exists(f) Then
            Try
                System.IO.File.Copy(f, f1, True)
                If Not System.IO.File.Exists(f1) Then
                    newfile = False
                End If
            Catch ex As Exception
                MsgBox("File: " & f & " to Out: " & outpath & " for File: " & Name & vbLf & ex.Message)
                newfile = False
            End Try
        Else
            newfile = False
        End If
        Return newfile
    End Function

    ''' <summary>
    ''' Tries three locations in order: C:\ProForm, Program Files\ProForm, then the registry entry.
    ''' The folder part is lowercased and reports.mdb is appended, so a success gives, for example,
    ''' c:\proform\reports.mdb. When nothing is found, the result is only reports.mdb.
    ''' </summary>
    Public Function GetProFormPath() As String
        Dim ProFormPath As String = ""
        Try
            Dim proformmdb As String = "C:\ProForm\ProForm.mdb"
            If System.IO.File.Exists(proformmdb) Then
                ' Adding 1 to LastIndexOf keeps the trailing backslash, so reports.mdb can be
                ' appended directly.
                ProFormPath = proformmdb.Substring(0, proformmdb.LastIndexOf("\") + 1)
            ElseIf System.IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\ProForm\ProForm.exe") Then
                ProFormPath = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\ProForm\"
            ElseIf System.IO.File.Exists(GetFromRegistry("ProFormSQL") & "ProForm.exe") Then
                ProFormPath = GetFromRegistry("ProFormSQL")
            Else
                ProFormPath = ""
            End If
        Catch ex As Exception
        End Try
        Return ProFormPath.ToLower & "reports.mdb"
    End Function
    ''' <summary>
    ''' Reads the default, unnamed value of HKEY_CURRENT_USER\Software\Classes\ExtType. A missing
    ''' key or value gives "".
    ''' </summary>
    Private Shared Function GetFromRegistry(ByVal ExtType As String) As String
        'http://support.microsoft.com/kb/307024
        Dim Value As String = ""
        Try
            Dim srk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Classes\" & ExtType)
            Value = srk.GetValue("", "")
            srk.Close()
            Microsoft.Win32.Registry.CurrentUser.Close()
        Catch ex As Exception
        End Try
        If Value <> "" Then
            Return Value
        Else
            Return ""
        End If
    End Function

End Class

Public Class ProFormDatabaseInformation
    Public Shared ReadOnly Property IsProFormSQLorMDB() As String
        Get
            ' A non-empty DBPath means MDB. Everything else gives SQL, including a missing
            ' registry key.
            If ProFormMDBPath > "" Then
                Return "MDB"
            Else
                Return "SQL"
            End If
        End Get
    End Property

    Public Shared ReadOnly Property ProFormDatabase() As String
        Get
            Try
                Return GetConnectionBoxValue("Database")
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property
    Public Shared ReadOnly Property ProFormServer() As String
        Get
            Try
                Return GetConnectionBoxValue("Server")
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property
    Public Shared ReadOnly Property ProFormMDBPath() As String
        Get
            Try
                Return GetConnectionBoxValue("DBPath")
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property
    ''' <summary>
    ''' A missing key throws inside the Try and gives "". If the key exists but the value does not,
    ''' Nothing is returned, and VB comparisons such as the one in IsProFormSQLorMDB treat that as
    ''' empty.
    ''' </summary>
    Private Shared Function GetConnectionBoxValue(ByVal prop As String) As String

        Dim ReturnMe As String = ""
        Try
            Dim srk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Solvotia_ProForm\WindowsConnectionBox")
            ReturnMe = srk.GetValue(prop)
            srk.Close()
            Microsoft.Win32.Registry.CurrentUser.Close()
        Catch ex As Exception

        End Try

        Return ReturnMe
    End Function
    ''' <summary>
    ''' A Database value longer than three characters gives ENT, so a seven-character value gives
    ''' ENT and a three-character one gives STD. A missing key or value throws inside the Try and
    ''' also gives STD.
    ''' </summary>
    Public Shared Function IsEntOrSTD() As String
        Dim ReturnMe As String = ""
        Try
            Dim srk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\ACTControl")
            ReturnMe = srk.GetValue("Database")
            srk.Close()
            Microsoft.Win32.Registry.CurrentUser.Close()
            If ReturnMe.Length > 3 Then
                ReturnMe = "ENT"
            Else
                ReturnMe = "STD"
            End If
        Catch ex As Exception
            ReturnMe = "STD"
        End Try
        Return ReturnMe
    End Function

End Class

''' <summary>
''' Serialized with XmlSerializer by GetCustomSettings and SaveXML. Its public fields and read/write
''' properties are what get stored, and the private fields reach the file only through their
''' properties.
''' </summary>
Public Class CompanySetup
    Public TimePurchaseDelta, TimeRefiDelta As Int32
    Public SelectionMode As String
    Public FirmFilePrefix As String
    Public FirmFileSuffix As String
    ''' <summary>
    ''' This is the setup for the closer.  New Files will have the information checked and setup with the correct default settings/file types associated with the file.
    ''' </summary>
    ''' <remarks>Old Files will get the Reload Defaults selected which will use this data, so will have to pick up the data.  All values will be reset on the closer so values need to be picked up again.</remarks>
    Public CloserSetup As CustomDisplayCollection
    ''' <summary>
    ''' This is the actual setup location for the Shared directory in the Shared Directory (String))
    ''' </summary>
    Public SharedDirectory As String
    Public CustomDisplay As CustomDisplayCollection
    Public ItemText, ReportText, FileAttachPath, ProformPath As String 'These will be saved in the Report Table
    Public NewItemColor As String
    Public SharedImagePath As String
    Public ProFormVersion As String
    Public ProFormDbServer As String
    Public ProFormDatabaseName As String
    Public OblaTiaDbServer As String
    Public OblatiaDatabaseName As String
    Public OblaTiaDatabaseType As String
    Private _isdemomode As Boolean
    Private _nomatchlist As List(Of String)
    Private _emailsetupCompany As EmailSetup
    Private _serialnumber As String
    ''' <summary>
    ''' Never returns Nothing. An unset serial number reads as "".
    ''' </summary>
    Public Property SerialNumber() As String
        Get
            If _serialnumber Is Nothing Then _serialnumber = ""
            Return _serialnumber
        End Get
        Set(ByVal value As String)
            _serialnumber = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the opposite of the stored value: setting True makes the getter return
    ''' False, and a new object returns True.
    ''' </summary>
    Public Property IsDemoMode() As Boolean
        Get
            Return Not _isdemomode
        End Get
        Set(ByVal value As Boolean)
            _isdemomode = value
        End Set
    End Property

    Public Property EmailSetupCompany() As EmailSetup
        Get
            If _emailsetupCompany Is Nothing Then
                _emailsetupCompany = New EmailSetup
            End If
            Return _emailsetupCompany
        End Get
        Set(ByVal value As EmailSetup)
            _emailsetupCompany = value
        End Set
    End Property
    ''' <summary>
    ''' Created on first read, so callers can add names to it without checking for Nothing.
    ''' </summary>
    Public Property NoMatchList() As List(Of String)
        Get
            If _nomatchlist Is Nothing Then
                _nomatchlist = New List(Of String)
            End If
            Return _nomatchlist
        End Get
        Set(ByVal value As List(Of String))
            _nomatchlist = value
        End Set
    End Property

End Class
''' <summary>
''' Plain data saved inside CompanySetup through EmailSetupCompany. The port is kept as text, such
''' as 25.
''' </summary>
Public Class EmailSetup
    Public SmtpFromName As String
    Public SmtpFromAddress As String
    Public SmtpUser As String
    Public SmtpPassword As String
    Public SmtpServer As String
    Public SmtpPort As String
    Public SmtpIsSSL As Boolean
    Public SendLogto As String
End Class
