' Keeps per-user settings as string values in the current user's registry hive, loads company
' settings from an XML file, saves and restores form bounds, and fills text templates from a
' record. LoadCompanySetup needs a UserSetup whose SharedDirectory was read by LoadUserSetup.
' SaveUserOverrides later writes the user values back, and it drops those that equal the company's
' so the company value applies again. Template work runs FillTemplate for tag replacement, with
' ToShortDateFromKey and StripPrefixSuffix shaping values, while EvaluateEmbeddedExpression
' separately evaluates [[...]] blocks. Several methods read or change shared state on MainForm.
' Option Compare Text makes every =, < and > string comparison below case-insensitive, including
' the ones against company values and list entries.
Option Compare Text
Imports Eval3
Imports OblaTia
Imports App.DataAccess.DataHost
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Windows.Forms.Calendar
Imports System.Xml.Serialization
Namespace App
''' <summary>
''' Process-wide helpers. User values live under HKEY_CURRENT_USER\Software\&lt;ProductName&gt;, and
''' company values come from OblaTiaSetup.xml in the shared directory.
''' </summary>
Module SetupHelper
    Public Const StyleFlag As Integer = &H10
    Public Const CommandMessage As Integer = &H111
    Public Const SetTextMessage As Integer = &HC
    Public Const LeftDownMessage As Integer = &H201
    Public Const LeftUpMessage As Integer = &H202
    Public Const UserMessageBase As Long = &H400&

    Public LastSettingsPath As String

    Public IsLoaded As Boolean

    ''' <summary>
    ''' Backing field for SettingsFilePath. An empty or unset value lets the getter probe its fixed
    ''' locations instead.
    ''' </summary>
    Private _settingsFilePath As String

    ''' <summary>
    ''' The "A" alias binds the ANSI entry point, so the String lParam is marshalled as single-byte
    ''' ANSI text.
    ''' </summary>
    Friend Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" _
        (ByVal hWnd As IntPtr, ByVal wMsg As UInteger, ByVal wParam As IntPtr, _
        ByVal lParam As String) As IntPtr

    Friend Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" _
        (ByVal hWndParent As Integer, ByVal hWndChildAfter As Integer, _
        ByVal lpszClass As String, ByVal lpszWindow As String) As Integer

    Friend Declare Function GetMenu Lib "user32" Alias "GetMenu" _
        (ByVal hWnd As Integer) As Integer

    Friend Declare Function GetSubMenu Lib "user32" Alias "GetSubMenu" _
        (ByVal hMenu As Integer, ByVal nPos As Integer) As Integer

    Friend Declare Function GetMenuItemID Lib "user32" Alias "GetMenuItemID" _
        (ByVal hMenu As Integer, ByVal nPos As Integer) As Integer

    Public Declare Function GetMenuItemCount Lib "user32.dll" Alias "GetMenuItemCount" (ByVal hMenu As IntPtr) As Integer
    Friend Declare Function ShowWindow Lib "user32" Alias "ShowWindow" _
        (ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean

    ''' <summary>
    ''' The structure is passed ByRef, so the call receives a pointer to it and can fill it in. A
    ''' nonzero fByPosition makes uItem a position rather than a command ID.
    ''' </summary>
    Public Declare Function GetMenuItemInfoA Lib "user32" Alias "GetMenuItemInfoA" _
        (ByVal hMenu As Integer, ByVal uItem As Integer, ByVal fByPosition As Integer, _
        ByRef lpmii As OblaTia.ProFormOperations.MENUITEMINFO) As Integer

    ''' <summary>
    ''' The caller must pass a StringBuilder with a capacity of at least nMaxCount, because the text
    ''' is written into its buffer.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetMenuString")> _
    Public Function GetMenuString(ByVal hMenu As IntPtr, ByVal uIDItem As UInteger, _
        <Out(), MarshalAs(UnmanagedType.LPStr)> ByVal lpString As StringBuilder, _
        ByVal nMaxCount As Integer, ByVal uFlag As UInteger) As Int32
    End Function

    ''' <summary>
    ''' The two FindWindow overloads share one entry point. This one takes the class name as text
    ''' and the window name as an IntPtr, so IntPtr.Zero can stand for "any title". The overload
    ''' below swaps the roles.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="FindWindow", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' Auto with this alias lets the runtime choose the ANSI or Unicode export. PostMessage queues
    ''' the message and returns without waiting for it to be handled.
    ''' </summary>
    Public Declare Auto Function PostMessage Lib "user32.dll" Alias "PostMessage" _
        (ByVal hWnd As IntPtr, ByVal Msg As UInteger, ByVal wParam As IntPtr, _
        ByVal lParam As IntPtr) As Boolean

    <DllImport("user32.dll", EntryPoint:="SetWindowPos")> _
    Public Function SetWindowPos(ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, _
        ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As UInteger) As Boolean
    End Function

    <DllImport("user32.dll", EntryPoint:="FindWindow", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function FindWindow(ByVal lpClassName As IntPtr, ByVal lpWindowName As String) As IntPtr
    End Function

    ''' <summary>
    ''' Resolution order: an explicitly set path wins, then the first of four fixed files that
    ''' exists on disk. For example, if only the second fixed file exists, the getter returns that
    ''' one. Setting the property to "" brings back the probing.
    ''' </summary>
    Public Property SettingsFilePath() As String
        Get
            Dim _location As String = "C:\Program Files\SoftPro\Data\dvt.mdb"
            ' Nothing compares equal to "" in VB string comparison, so a field that was never set
            ' also falls through to the probing.
            If Not _settingsFilePath = "" Then ' perhaps the user provides location
                Return _settingsFilePath
            End If
            If File.Exists(_location) Then Return _location
            _location = "C:\SF\DATA\DVT.MDB"
            If File.Exists(_location) Then Return _location
            _location = "C:\Program Files\SoftPro\Data\SPLex.mdb"
            If File.Exists(_location) Then Return _location
            _location = "C:\Program Files\SoftPro\Data\SPOhio.mdb"
            If File.Exists(_location) Then Return _location
            ' When no candidate exists, this returns the unset field, so callers can get "" or
            ' Nothing here.
            Return _settingsFilePath
        End Get
        Set(ByVal value As String)
            _settingsFilePath = value
        End Set
    End Property

    ''' <summary>
    ''' Values go under the RegKey subkey of the product key, with names such as "MainForm_Top".
    ''' States 0 and 2 follow FormWindowState, where Normal is 0 and Maximized is 2.
    ''' </summary>
    Public Sub SaveWindowState(ByVal targetForm As System.Windows.Forms.Form)
        ' Bounds are saved only in the Normal state. A maximized form writes only its state, so
        ' the last normal bounds are kept for restoring, and a minimized form writes nothing at
        ' all.
        If targetForm.WindowState.ToString = "Normal" Then
            WriteRegistryValue(Application.ProductName, "RegKey", (targetForm.Name & "_Top"), (targetForm.Top).ToString)
            WriteRegistryValue(Application.ProductName, "RegKey", (targetForm.Name & "_Left"), (targetForm.Left).ToString)
            WriteRegistryValue(Application.ProductName, "RegKey", (targetForm.Name & "_Height"), (targetForm.Height).ToString)
            WriteRegistryValue(Application.ProductName, "RegKey", (targetForm.Name & "_Width"), (targetForm.Width).ToString)
            WriteRegistryValue(Application.ProductName, "RegKey", (targetForm.Name & "_WindowState"), CStr(0))
        End If
        If targetForm.WindowState.ToString = "Maximized" Then
            WriteRegistryValue(Application.ProductName, "RegKey", (targetForm.Name & "_WindowState"), CStr(2))
        End If
    End Sub

    ''' <summary>
    ''' A non-empty value is written. An empty or Nothing value removes any earlier value, so the
    ''' next load reads "" and the default or company value applies.
    ''' </summary>
    Private Sub SaveUserValue(ByVal setup As UserSetup, ByVal key As String, ByVal value As String)
        If value > "" Then
            WriteRegistryValue(Application.ProductName, key, value)
        Else
            Try
                ' ReadRegistryValue already returns "" on failure, so the delete is only tried
                ' when a stored value exists.
                If ReadRegistryValue(Application.ProductName, key) > "" Then DeleteRegistryValue(Application.ProductName, key)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The first group of values is saved unconditionally, and each one is either written or
    ''' deleted depending on its own content.
    ''' </summary>
    Public Sub SaveUserOverrides(ByVal user As UserSetup, ByVal company As CompanySetup)
        SaveUserValue(user, "SelectionMode", user.SelectionMode)
        SaveUserValue(user, "WorkWeekStart", user.WorkWeekStart)
        SaveUserValue(user, "WorkWeekEnd", user.WorkWeekEnd)
        SaveUserValue(user, "FirstDayOfWeek", user.FirstDayOfWeek)
        SaveUserValue(user, "CalendarScale", user.CalendarScale)
        SaveUserValue(user, "TimeOffset", user.TimeOffset)
        SaveUserValue(user, "EmailTemplate", user.EmailTemplate)
        SaveUserValue(user, "AppointmentTemplate", user.AppointmentTemplate)
        SaveUserValue(user, "NewItemColor", user.NewItemColor)
        SaveUserValue(user, "RefreshRate", user.RefreshRate)
        SaveUserValue(user, "SpeedWheel", user.SpeedWheel)
        ' These values are written only when they differ from the company value. When they are
        ' equal, an earlier user override is deleted, so the company value loads again.
        SaveUserValue(user, "ProformPath", If(user.ProformPath = company.ProformPath, "", user.ProformPath))
        SaveUserValue(user, "FileAttachPath", If(user.FileAttachPath = company.FileAttachPath, "", user.FileAttachPath))
        With user.EmailSetupUser
            SaveUserValue(user, "SmtpFromAddress", If(.SmtpFromAddress = company.EmailSetupCompany.SmtpFromAddress, "", .SmtpFromAddress))
            SaveUserValue(user, "SmtpFromName", If(.SmtpFromName = company.EmailSetupCompany.SmtpFromName, "", .SmtpFromName))
            SaveUserValue(user, "SmtpIsSSL", If(.SmtpIsSSL = company.EmailSetupCompany.SmtpIsSSL, "", .SmtpIsSSL))
            SaveUserValue(user, "SmtpPort", If(.SmtpPort = company.EmailSetupCompany.SmtpPort, "", .SmtpPort))
            SaveUserValue(user, "SmtpServer", If(.SmtpServer = company.EmailSetupCompany.SmtpServer, "", .SmtpServer))
            SaveUserValue(user, "SmtpUser", If(.SmtpUser = company.EmailSetupCompany.SmtpUser, "", .SmtpUser))
            SaveUserValue(user, "SmtpPassword", If(.SmtpPassword = company.EmailSetupCompany.SmtpPassword, "", .SmtpPassword))
        End With

        ' store NoMatchList
        Dim _i1 As Integer = 0, _i2 As Integer = 0
        ' _i1 counts every pair in which a box entry equals a company entry. Duplicates count once
        ' per pair, so box A,A with company A gives 2.
        For Each _list1 As String In MainForm.NoMatchListBox
            For Each _list2 As String In company.NoMatchList
                If _list1 = _list2 Then _i1 += 1
            Next
        Next
        ' _i2 counts the same pairs from the company side. For lists without duplicates, both
        ' counts equal the number of shared entries.
        For Each _list1 As String In company.NoMatchList
            For Each _list2 As String In MainForm.NoMatchListBox
                If _list1 = _list2 Then _i2 += 1
            Next
        Next
        ' Saves only when the box holds entries that the company list lacks and the two match
        ' counts agree. Example: box A,C and company A,B give counts of 1 and 1 against a box count
        ' of 2, so "A|C" is stored. Identical lists cause no write.
        If Not MainForm.NoMatchListBox.Count = _i1 And _i1 = _i2 Then
            ' they wrote things in the list -
            ' just need to store it into the regKey
            Dim _str As String = ""
            ' Entries are joined with a pipe, which is the character LoadUserSetup splits on. An
            ' entry that itself contains a pipe therefore comes back as two entries.
            For Each _rec As String In MainForm.NoMatchListBox
                _str += _rec + "|"
            Next
            ' The box holds at least one entry whenever this branch runs, so a trailing pipe is
            ' always there to remove. Box X,Y gives "X|Y".
            If _str.EndsWith("|") Then _str = _str.Substring(0, _str.Length - 1)
            ' When the condition above fails, nothing is written, so a list stored earlier stays
            ' in the registry.
            SaveUserValue(user, "NoMatchList", _str)
        End If

    End Sub

    ''' <summary>
    ''' Each value that is missing comes back as "", never Nothing. Only RefreshRate and SpeedWheel
    ''' get defaults here, 30 and 15. Every other empty value is left for callers to fill from the
    ''' company setup.
    ''' </summary>
    Public Function LoadUserSetup() As UserSetup
        Dim _user As New UserSetup
        Dim _LISTstr As String = ""
        Dim _NoMatchList As List(Of String)
        _LISTstr = ""
        _LISTstr = ReadRegistryValue(Application.ProductName, "NoMatchList")
        ' Splitting "" yields one empty entry, so NoMatchList is never an empty list. "A|C" gives
        ' the two entries A and C.
        _NoMatchList = New List(Of String)(_LISTstr.Split("|"c))
        _user.NoMatchList = _NoMatchList
        _user.SelectionMode = ReadRegistryValue(Application.ProductName, "SelectionMode")
        _user.WorkWeekStart = ReadRegistryValue(Application.ProductName, "WorkWeekStart")
        _user.WorkWeekEnd = ReadRegistryValue(Application.ProductName, "WorkWeekEnd")
        _user.FirstDayOfWeek = ReadRegistryValue(Application.ProductName, "FirstDayOfWeek")
        _user.CalendarScale = ReadRegistryValue(Application.ProductName, "CalendarScale")
        _user.TimeOffset = ReadRegistryValue(Application.ProductName, "TimeOffset")

        ' email setups user
        _user.EmailSetupUser.SmtpFromAddress = ReadRegistryValue(Application.ProductName, "SmtpFromAddress")
        _user.EmailSetupUser.SmtpFromName = ReadRegistryValue(Application.ProductName, "SmtpFromName")
        Dim _str As String = ReadRegistryValue(Application.ProductName, "SmtpIsSSL")
        ' The value is assigned only when the stored text is longer than one character, such as
        ' "True" or "False". An empty value leaves the object's default in place. Other text makes
        ' CBool throw, and this method does not catch that.
        If _str.Length > 1 Then _user.EmailSetupUser.SmtpIsSSL = CBool(_str)
        _user.EmailSetupUser.SmtpPort = ReadRegistryValue(Application.ProductName, "SmtpPort")
        _user.EmailSetupUser.SmtpServer = ReadRegistryValue(Application.ProductName, "SmtpServer")
        _user.EmailSetupUser.SmtpUser = ReadRegistryValue(Application.ProductName, "SmtpUser")
        _user.EmailSetupUser.SmtpPassword = ReadRegistryValue(Application.ProductName, "SmtpPassword")

        _user.FileAttachPath = ReadRegistryValue(Application.ProductName, "FileAttachPath")
        _user.EmailTemplate = ReadRegistryValue(Application.ProductName, "EmailTemplate")
        _user.AppointmentTemplate = ReadRegistryValue(Application.ProductName, "AppointmentTemplate")

        ' This is the folder that LoadCompanySetup searches for the company file. LoadCompanySetup
        ' writes this value itself after a folder is picked in its dialog.
        _user.SharedDirectory = ReadRegistryValue(Application.ProductName, "SharedDirectory")

        _user.ProformPath = ReadRegistryValue(Application.ProductName, "ProformPath")
        _user.NewItemColor = ReadRegistryValue(Application.ProductName, "NewItemColor")
        ' A stored value that is not numeric makes CInt throw, and this method does not catch it.
        ' A missing value falls back to 30, or to 15 for SpeedWheel below.
        If ReadRegistryValue(Application.ProductName, "RefreshRate") > "" Then
            _user.RefreshRate = CInt(ReadRegistryValue(Application.ProductName, "RefreshRate"))
        Else
            _user.RefreshRate = 30
        End If
        If ReadRegistryValue(Application.ProductName, "SpeedWheel") > "" Then
            _user.SpeedWheel = CInt(ReadRegistryValue(Application.ProductName, "SpeedWheel"))
        Else
            _user.SpeedWheel = 15
        End If
        Return _user
    End Function

    ''' <summary>
    ''' The parameter is ByRef, so the caller's variable is changed. "App" becomes "App\", which
    ''' keeps concatenated paths such as "Software\App\RegKey\" well formed.
    ''' </summary>
    Private Sub EnsureTrailingBackslash(ByRef path As String)
        If Not path.EndsWith("\") Then path += "\"
    End Sub

    Private Function DeleteRegistryValue(ByVal appName As String, ByVal valueName As String) As Boolean

        Dim _registry As Microsoft.Win32.RegistryKey

        Try
            ' A missing key makes this return False rather than throw; a missing value is no error.
            _registry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\" & appName, True)
            _registry.DeleteValue(valueName, False)
            _registry.Close()
            Return True
        Catch _ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds the nested path Software\&lt;appName&gt;\&lt;subKey&gt;\. The window-state methods
    ''' use this overload to keep their values under RegKey.
    ''' </summary>
    Private Function WriteRegistryValue(ByVal appName As String, ByVal subKey As String, ByVal valueName As String, ByVal value As String) As Boolean
        EnsureTrailingBackslash(appName)
        EnsureTrailingBackslash(subKey)
        Return WriteRegistryValue(appName & subKey, valueName, value)
    End Function

    ''' <summary>
    ''' CreateSubKey opens the key for writing and creates any missing part of the path. The value
    ''' is stored as string data, and any failure returns False instead of throwing.
    ''' </summary>
    Private Function WriteRegistryValue(ByVal appName As String, ByVal valueName As String, ByVal value As String) As Boolean
        Dim _registry As Microsoft.Win32.RegistryKey
        Dim _value As String = ""
        EnsureTrailingBackslash(appName)
        Dim _key As String = "Software\" & appName
        Try
            _registry = Microsoft.Win32.Registry.CurrentUser
            Dim _KeyItem = _registry.CreateSubKey(_key)
            _KeyItem.SetValue(valueName, DirectCast(value, Object))
            _KeyItem.Close()
            _registry.Close()
            Return True
        Catch _ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads from the nested Software\&lt;appName&gt;\&lt;subKey&gt;\ path that the matching
    ''' WriteRegistryValue overload writes to.
    ''' </summary>
    Private Function ReadRegistryValue(ByVal appName As String, ByVal subKey As String, ByVal valueName As String) As String
        EnsureTrailingBackslash(appName)
        EnsureTrailingBackslash(subKey)
        Return ReadRegistryValue(appName & subKey, valueName)
    End Function

    ''' <summary>
    ''' A missing key makes OpenSubKey return Nothing, so GetValue throws. The Try swallows that,
    ''' and _value stays "".
    ''' </summary>
    Private Function ReadRegistryValue(ByVal appName As String, ByVal valueName As String) As String
        Dim _registry As Microsoft.Win32.RegistryKey
        Dim _value As String = ""
        EnsureTrailingBackslash(appName)
        Dim _key As String = "Software\" & appName
        Try
            _registry = Microsoft.Win32.Registry.CurrentUser
            Dim _KeyItem = _registry.OpenSubKey(_key)
            _value = CStr(_KeyItem.GetValue(valueName))
            _KeyItem.Close()
            _registry.Close()
        Catch _ex As Exception
        End Try

        ' CStr of a missing value yields Nothing, which does not compare greater than "". This
        ' check makes every failure path return "", never Nothing.
        If _value > "" Then Return _value

        Return ""
    End Function

    ''' <summary>
    ''' Each stored string is converted implicitly to the property's type, and "2" becomes
    ''' Maximized. On a first run nothing is stored, so converting "" for Top throws, and the form
    ''' keeps all its designer bounds. The order matters: the first failed read skips every
    ''' assignment after it.
    ''' </summary>
    Public Sub RestoreWindowState(ByVal targetForm As System.Windows.Forms.Form)
        Try
            targetForm.Top = ReadRegistryValue(Application.ProductName, "RegKey", targetForm.Name & "_Top")
            targetForm.Left = ReadRegistryValue(Application.ProductName, "RegKey", targetForm.Name & "_Left")
            targetForm.Height = ReadRegistryValue(Application.ProductName, "RegKey", targetForm.Name & "_Height")
            targetForm.Width = ReadRegistryValue(Application.ProductName, "RegKey", targetForm.Name & "_Width")
            targetForm.WindowState = ReadRegistryValue(Application.ProductName, "RegKey", targetForm.Name & "_WindowState")
        Catch ex As Exception
            ' something went wrong. Nice to log
        End Try
    End Sub

    ''' <summary>
    ''' Builds a yyyymmdd key with zero-padded month and day. 7 March 2024 becomes "20240307", which
    ''' is the layout ToShortDateFromKey expects. A year with fewer than four digits produces a
    ''' shorter key.
    ''' </summary>
    Public Function FormatDateKey(ByVal dateValue As Date) As String
        Dim _result As String = ""
        Dim _month As Integer = dateValue.Month
        Dim _year As String = CStr(dateValue.Year)
        Dim _day As Integer = dateValue.Day
        Dim _string_day As String = ""
        If _month < 10 Then _result = "0" & _month Else _result = CStr(_month)
        If _day < 10 Then _string_day = "0" & _day Else _string_day = CStr(_day)
        Return dateValue.Year & _result & _string_day
    End Function

    Public Function ToShortDateFromKey(ByVal dateKey As Integer) As String

        ' Keys of 10101 and below count as no date. Other keys must have 8 digits, or Substring
        ' throws. Example: 20240115 becomes "01/15/2024", read month first, then is shown as a short date.
        If dateKey <= 10101 Then Return ""

        Dim _month As String
        Dim _day As String

        Dim _all As String = CStr(dateKey)
        Dim _year As String = _all.Substring(0, 4)
        _month = _all.Substring(4, 2)
        _day = _all.Substring(6, 2)

        ' A key such as 19000101 passes the first check, so year 1900 needs its own test to count
        ' as no date.
        If _year = "1900" Then Return ""
        Return Date.Parse(_month & "/" & _day & "/" & _year, Globalization.CultureInfo.InvariantCulture).ToShortDateString
    End Function

    ''' <summary>
    ''' Finds OblaTiaSetup.xml in the user's shared directory, or in a folder chosen through a
    ''' dialog, and deserializes it. The chosen folder is saved only when the file was actually
    ''' found there. If the file is missing, the method still returns an empty new CompanySetup
    ''' after asking the application to exit, because Application.Exit returns to its caller.
    ''' </summary>
    Public Function LoadCompanySetup(ByRef user As UserSetup) As CompanySetup

        Dim _company As New CompanySetup
        Dim _directory As String = user.SharedDirectory
        Dim _directory_changed As Boolean = False

        If (_directory = "") Then
            ' shared directory is not set
            Using _opened As New OpenFileDialog
                _opened.Filter = "Company setup files|*.xml"
                _opened.Title = "Select shared directory with Company setup file"
                If (_opened.ShowDialog() = DialogResult.OK) Then
                    ' Only the folder of the chosen file is kept; the file looked up is always
                    ' "OblaTiaSetup.xml". Cancelling leaves the directory empty, so the lookup becomes
                    ' "\OblaTiaSetup.xml".
                    _directory = _opened.FileName.Substring(0, _opened.FileName.LastIndexOf(IO.Path.DirectorySeparatorChar))
                    _directory_changed = True
                End If
            End Using
        End If

        ' Keeps the bare folder, so the registry stores the directory and not the full file path.
        Dim _directory_made_changes As String = _directory
        If (_directory.EndsWith("\")) Then
            _directory = _directory + "OblaTiaSetup.xml"
        Else
            _directory = _directory + "\OblaTiaSetup.xml"
        End If

        If (IO.File.Exists(_directory) = True) Then
            Using _reader As New StreamReader(_directory)
                Dim _x As New XmlSerializer(_company.GetType())
                ' XmlSerializer maps the XML onto CompanySetup's public members. Malformed XML
                ' throws here, and this method does not catch it.
                _company = CType(_x.Deserialize(_reader), CompanySetup)
            End Using

            If _directory_changed Then
                WriteRegistryValue(Application.ProductName, "SharedDirectory", _directory_made_changes)
            End If
        Else
            ' company gone
            MsgBox("OblaTia application cannot access company setup file at " & _directory & ". Something went wrong or SharedDirectory has been changed." & vbNewLine & "Please restart application.")

            ' Directory does not exists
            DeleteRegistryValue(Application.ProductName, "SharedDirectory")

            ' lets close application as our best guess.
            Application.Exit()
        End If

        Return _company

    End Function

    ''' <summary>
    ''' Reads every public static property of Color, skips Transparent and Empty, sorts the colors
    ''' with BrushColorComparer and adds them as KnownColor values. The combo passed in is cleared
    ''' first and is returned as the result.
    ''' </summary>
    Public Function FillColorComboBox(ByRef combo As ComboBox) As ComboBox
        combo.Items.Clear()

        Dim _arrList As New ArrayList
        Dim _listInfo As PropertyInfo() = GetType(Color).GetProperties( _
          BindingFlags.Static Or BindingFlags.Public)
        Dim _prop As PropertyInfo
        Dim _this_color As Color
        Dim _item As SolidBrush
        _arrList = New ArrayList

        For Each _prop In _listInfo
            ' The properties are static, so GetValue needs no instance and receives Nothing.
            Dim col As Color = CType(_prop.GetValue(Nothing, Nothing), Color)
            If col = Color.Transparent Then Continue For
            If col = Color.Empty Then Continue For

            _this_color = CType(col, System.Drawing.Color)

            Dim _brush As System.Drawing.SolidBrush = _
              New System.Drawing.SolidBrush(_this_color)
            Dim _result As Integer = _arrList.Add(_brush)

        Next _prop

        ' sort all colors
        _arrList.Sort(New BrushColorComparer())

        ' Only the KnownColor value is kept in the combo, so each brush is disposed once its color
        ' has been read.
        For Each _item In _arrList
           combo.Items.Add(_item.Color.ToKnownColor)
           _item.Dispose()
        Next

        Return combo
    End Function

    Public Sub LogDebug(ByVal level As String, ByVal message As String)
    End Sub

    ''' <summary>
    ''' The Contains check and the Replace call both ignore case, and Replace substitutes every
    ''' occurrence. "Dear &lt;name&gt;, hi &lt;NAME&gt;" with tag "&lt;Name&gt;" and value "Ann"
    ''' becomes "Dear Ann, hi Ann". When isEmpty is set, the tag is removed and the value is
    ''' ignored.
    ''' </summary>
    Private Function ReplaceTag(ByVal text As String, ByVal tag As String, ByVal value As String, Optional ByVal isEmpty As Boolean = False) As String
        ' text - string; tag - tag; value - soft pro class value; isEmpty - if value is empty
        Dim _result As String = text
        If text.ToUpper.Contains(tag.ToUpper) Then
            If isEmpty Then _result = Replace(text, tag, "", 1, -1, CompareMethod.Text) Else _result = Replace(text, tag, value, 1, -1, CompareMethod.Text)
        End If
        Return _result
    End Function

    ''' <summary>
    ''' The result is as wide as the wider image and as tall as both together. A 100x50 image over
    ''' an 80x30 image gives 100x80, with the second image drawn from y = 50. The caller owns the
    ''' new bitmap, and the source images are not disposed here.
    ''' </summary>
    Public Function StackImagesVertically(ByVal topImage As Bitmap, ByVal bottomImage As Bitmap) As Bitmap
        'Create a new bitmap
        Dim _bitmap As New Bitmap( _
            Math.Max(topImage.Width, bottomImage.Width), _
            topImage.Height + bottomImage.Height)
        'Set the resolutions the same to avoid cropping due to resolution differences
        _bitmap.SetResolution( _
            Math.Min(topImage.HorizontalResolution, bottomImage.HorizontalResolution), _
            Math.Min(topImage.VerticalResolution, bottomImage.VerticalResolution))

        'Draw the images into the new bitmap
        Dim g As Graphics = Graphics.FromImage(_bitmap)
        ' DrawImage with only a Point draws at the image's physical size, which is why the
        ' resolution is set before drawing.
        g.DrawImage(topImage, New Point(0, 0))
        g.DrawImage(bottomImage, New Point(0, topImage.Height))

        'Clear resources used by the graphics object
        g.Dispose()
        g = Nothing

        Return _bitmap
    End Function

    ' evaluator functions

    Public Function IsDigitsOnly(ByVal value) As Object
        Dim _i2, _i1
        If value = "" Then Return False
        _i2 = Len(value)
        value = Trim(value)
        For _i1 = 1 To _i2
            If Mid(value, _i1, 1) < "0" Or Mid(value, _i1, 1) > "9" Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' A digit-only prefix or suffix is a count of characters to cut from that end. Any other text
    ''' is removed wherever it occurs, not only at the ends. Example: "ABC12345X" with prefix "3"
    ''' and suffix "X" becomes "12345". A count that is not smaller than the text's length leaves
    ''' the text unchanged, so "AB" with prefix "3" stays "AB".
    ''' </summary>
    Private Function StripPrefixSuffix(ByVal text As String, ByVal prefix As String, ByVal suffix As String) As String
        If IsDigitsOnly(prefix) Then
            If Len(text) > CDbl(prefix) Then
                text = text.Substring(CInt(prefix))
            End If
        Else
            ' A Nothing prefix skips this step. IsDigitsOnly has already returned False for it,
            ' because Nothing compares equal to "".
            If Not IsNothing(prefix) Then
                If prefix > "" Then
                    text = text.Replace(prefix, "")
                End If
            End If
        End If

        If IsDigitsOnly(suffix) Then
            If Len(text) > CDbl(suffix) Then
                text = text.Substring(0, CInt(text.Length - CDbl(suffix)))
            End If
        Else
            If IsNothing(suffix) Then Return text
            If suffix > "" Then
                text = text.Replace(suffix, "")
            End If
        End If

        Return text
    End Function

    ''' <summary>
    ''' Replaces each known tag with a field of the record, one after another. &lt;FileNumb&gt; gets
    ''' the raw firm file, while &lt;FirmFile&gt; gets it with the company's prefix and suffix
    ''' stripped. Each date field is turned into a short date by ToShortDateFromKey, so an empty key
    ''' or a year-1900 key becomes "".
    ''' </summary>
    Public Function FillTemplate(ByVal template As String, ByVal data As OblaTia.OblaTia.MySoftProData) As String
        Dim _result As String = template

        _result = ReplaceTag(_result, "<FileNumb>", data.FirmFile)
        If _result.Contains("<FirmFile>") Then
            ' lets remove prefix and sufux
            Dim _firmfile As String = StripPrefixSuffix(data.FirmFile, MainForm.MyCompanySettings.FirmFilePrefix, MainForm.MyCompanySettings.FirmFileSuffix)
            _result = ReplaceTag(_result, "<FirmFile>", _firmfile)
        End If

        ' <Name> is taken from the sender-name box on MainForm, not from the record.
        _result = ReplaceTag(_result, "<Name>", MainForm.SmtpFromNameBox.Text)
        _result = ReplaceTag(_result, "<Template>", data.Template)
        _result = ReplaceTag(_result, "<FilePath>", data.FilePath)
        _result = ReplaceTag(_result, "<ByrName>", data.ByrName)
        _result = ReplaceTag(_result, "<SlrName>", data.SlrName)
        _result = ReplaceTag(_result, "<LoanNumb>", data.LoanNumb)
        _result = ReplaceTag(_result, "<LenName>", data.LenName)
        _result = ReplaceTag(_result, "<PropStre>", data.PropStre)
        _result = ReplaceTag(_result, "<PropCity>", data.PropCity)
        _result = ReplaceTag(_result, "<StateLet>", data.StateLet)
        _result = ReplaceTag(_result, "<PropZIP>", data.PropZIP)
        _result = ReplaceTag(_result, "<County>", data.County)
        _result = ReplaceTag(_result, "<BLegal>", data.BLegal)
        _result = ReplaceTag(_result, "<LoanPrcr>", data.LoanPrcr)
        _result = ReplaceTag(_result, "<ByrAtNam>", data.ByrAtNam)
        _result = ReplaceTag(_result, "<SlrAtNam>", data.SlrAtNam)
        _result = ReplaceTag(_result, "<Ag701Nam>", data.Ag701Nam)
        _result = ReplaceTag(_result, "<Ag701Frm>", data.Ag701Frm)
        _result = ReplaceTag(_result, "<Ag702Nam>", data.Ag702Nam)
        _result = ReplaceTag(_result, "<Ag702Frm>", data.Ag702Frm)
        _result = ReplaceTag(_result, "<Examiner>", data.Examiner)
        _result = ReplaceTag(_result, "<Closer>", data.Closer)
        _result = ReplaceTag(_result, "<Escrower>", data.Escrower)
        _result = ReplaceTag(_result, "<SettStat>", data.SettStat)
        _result = ReplaceTag(_result, "<SettDate>", ToShortDateFromKey(data.SettDate))
        _result = ReplaceTag(_result, "<OrdDate>", ToShortDateFromKey(data.OrdDate))
        _result = ReplaceTag(_result, "<ClosDate>", ToShortDateFromKey(data.ClosDate))
        _result = ReplaceTag(_result, "<LocWho>", data.LocWho)
        _result = ReplaceTag(_result, "<ExpToPT>", data.ExportedToPT)
        _result = ReplaceTag(_result, "<ExpToP1>", data.ExportedToP1)
        _result = ReplaceTag(_result, "<ExpToPI>", data.ExportedToPI)
        _result = ReplaceTag(_result, "<RealECTr>", data.RealECTransID)
        _result = ReplaceTag(_result, "<IsEQC>", data.IsEQC)
        _result = ReplaceTag(_result, "<DisDate>", ToShortDateFromKey(data.DisDate))
        _result = ReplaceTag(_result, "<LPNum>", data.LPNum)
        _result = ReplaceTag(_result, "<OPNum>", data.OPNum)
        _result = ReplaceTag(_result, "<OTNum>", data.OTNum)
        _result = ReplaceTag(_result, "<GFE>", data.GFE)
        _result = ReplaceTag(_result, "<RecvBy>", data.RecvBy)
        _result = ReplaceTag(_result, "<LocWhy>", data.LocWhy)
        _result = ReplaceTag(_result, "<SetPlac1>", data.SetPlac1)
        _result = ReplaceTag(_result, "<SetPlac2>", data.SetPlac2)
        _result = ReplaceTag(_result, "<Constn>", data.Constn)
        _result = ReplaceTag(_result, "<CashSale>", data.CashSale)
        _result = ReplaceTag(_result, "<PurcRefi>", data.PurcRefi)
        _result = ReplaceTag(_result, "<MktSourc>", data.MktSourc)
        _result = ReplaceTag(_result, "<ProdCode>", data.ProdCode)
        _result = ReplaceTag(_result, "<LoanOfcr>", data.LoanOfcr)
        _result = ReplaceTag(_result, "<LenCmt>", data.LenCmt)
        _result = ReplaceTag(_result, "<SvrName>", data.SvrName)
        _result = ReplaceTag(_result, "<SvrCmt>", data.SvrCmt)
        _result = ReplaceTag(_result, "<MtbName>", data.MtbName)
        _result = ReplaceTag(_result, "<MtbCmt>", data.MtbCmt)
        _result = ReplaceTag(_result, "<ByrBrief>", data.ByrBrief)
        _result = ReplaceTag(_result, "<SlrBrief>", data.SlrBrief)
        _result = ReplaceTag(_result, "<SettTime>", data.SettTime)
        _result = ReplaceTag(_result, "<PrevTime>", data.PrevTime)
        _result = ReplaceTag(_result, "<LocTime>", data.LocTime)
        _result = ReplaceTag(_result, "<InvDate>", ToShortDateFromKey(data.InvDate))
        _result = ReplaceTag(_result, "<DueDate>", ToShortDateFromKey(data.DueDate))
        ' These date values are converted with CInt before the key lookup, so text that is not
        ' numeric throws.
        _result = ReplaceTag(_result, "<PrevDate>", ToShortDateFromKey(CInt(data.PrevDate)))
        _result = ReplaceTag(_result, "<LastModDate>", ToShortDateFromKey(data.LastModDate))
        _result = ReplaceTag(_result, "<LastModTime>", data.LastModTime)
        _result = ReplaceTag(_result, "<LastModBy>", data.LastModBy)
        _result = ReplaceTag(_result, "<BillAd1>", data.BillAd1)
        _result = ReplaceTag(_result, "<BillAd2>", data.BillAd2)
        _result = ReplaceTag(_result, "<CusRefNo>", data.CusRefNo)
        _result = ReplaceTag(_result, "<BillTo>", data.BillTo)
        _result = ReplaceTag(_result, "<LComitEx>", ToShortDateFromKey(CInt(data.LComitEx)))
        _result = ReplaceTag(_result, "<LApprove>", ToShortDateFromKey(CInt(data.LApprove)))
        _result = ReplaceTag(_result, "<LocDate>", ToShortDateFromKey(CInt(data.LocDate)))
        _result = ReplaceTag(_result, "<Office>", data.Office)
        _result = ReplaceTag(_result, "<StatCmt>", data.StatCmt)
        _result = ReplaceTag(_result, "<FirmCont>", data.FirmCont)
        _result = ReplaceTag(_result, "<MtbCont>", data.MtbCont)
        _result = ReplaceTag(_result, "<LenCont>", data.LenCont)
        _result = ReplaceTag(_result, "<UndCont>", data.UndCont)
        _result = ReplaceTag(_result, "<SvrCont>", data.SvrCont)
        _result = ReplaceTag(_result, "<MtbEmail>", data.MtbEmail)
        _result = ReplaceTag(_result, "<LenEmail>", data.LenEmail)
        _result = ReplaceTag(_result, "<UndEmail>", data.UndEmail)
        _result = ReplaceTag(_result, "<SvrEmail>", data.SvrEmail)
        _result = ReplaceTag(_result, "<Byr1Email>", data.Byr1Email)
        _result = ReplaceTag(_result, "<Slr1Email>", data.Slr1Email)
        _result = ReplaceTag(_result, "<LproEmail>", data.LproEmail)
        _result = ReplaceTag(_result, "<Lofcemail>", data.Lofcemail)
        _result = ReplaceTag(_result, "<Ag701Email>", data.Ag701Email)
        _result = ReplaceTag(_result, "<Ag702Email>", data.Ag702Email)
        _result = ReplaceTag(_result, "<SettEmail>", data.SettEmail)
        _result = ReplaceTag(_result, "<UndName>", data.UndName)
        _result = ReplaceTag(_result, "<InvTot>", data.InvTot)
        _result = ReplaceTag(_result, "<PaidAmt>", data.PaidAmt)
        _result = ReplaceTag(_result, "<BalDue>", data.BalDue)
        _result = ReplaceTag(_result, "<PrevFace>", data.PrevFace)
        _result = ReplaceTag(_result, "<TotPrem>", data.TotPrem)
        _result = ReplaceTag(_result, "<PremAgnt>", data.PremAgnt)
        _result = ReplaceTag(_result, "<PremUndr>", data.PremUndr)
        _result = ReplaceTag(_result, "<LpCovr>", data.LpCovr)
        _result = ReplaceTag(_result, "<OpCovr>", data.OpCovr)
        _result = ReplaceTag(_result, "<OtCovr>", data.OtCovr)
        _result = ReplaceTag(_result, "<SalePric>", data.SalePric)
        _result = ReplaceTag(_result, "<LoanAmt>", data.LoanAmt)
        _result = ReplaceTag(_result, "<MktAmt>", data.MktAmt)
        _result = ReplaceTag(_result, "<LpPrem>", data.LpPrem)
        _result = ReplaceTag(_result, "<LpXAgt>", data.LpXAgt)
        _result = ReplaceTag(_result, "<OpPrem>", data.OpPrem)
        _result = ReplaceTag(_result, "<OpXAgt>", data.OpXAgt)
        _result = ReplaceTag(_result, "<OtPrem>", data.OtPrem)
        _result = ReplaceTag(_result, "<OtXAgt>", data.OtXAgt)
        Return _result
    End Function

    ''' <summary>
    ''' Repeatedly takes the first "[[", finds the next "]]" after it, evaluates the text between
    ''' them with VB syntax, and splices the result in. The loop ends when no "[[" is left. If "1+2"
    ''' evaluates to 3, "Total [[1+2]] items" becomes "Total 3 items".
    ''' </summary>
    Public Function EvaluateEmbeddedExpression(ByVal expression As String) As String
        Dim _evaluator As New Evaluator(eParserSyntax.Vb, False)
        _evaluator.AddEnvironmentFunctions(New EvalFunctions)

        Dim _executed As Boolean = False
        Dim _start As Integer = 0
        Dim _finish As Integer = 0
        Dim _first_part As String = ""
        Dim _sofar As String = ""
        Dim _evaluator_text As String = ""
        Dim _rep As String = ""

        LogDebug(4, "Evaluator text (Original)" & expression)

        While (_executed = False)
            If (expression.Contains("[[")) Then
                _start = expression.IndexOf("[[", 0)
                _finish = expression.IndexOf("]]", _start)

                ' IndexOf returns -1 when no "]]" follows. The user sees the rest of the text, and
                ' the expression is returned as it stands.
                If (_finish < 1) Then
                    MsgBox("Problem with string " & expression.Substring(_start))
                    Exit While
                End If

                _evaluator_text = expression.Substring(_start + 2, _finish - _start - 2)
                _first_part = expression.Substring(0, _start)
                _sofar = expression.Substring(_finish + 2)

                LogDebug(4, "Evaluator text" & _evaluator_text)

                Try
                    ' A result that itself contains "[[" is evaluated again on the next pass.
                    expression = _first_part & _evaluator.Parse(_evaluator_text).value & _sofar
                Catch ex As Exception
                    _rep = ex.Message & ": " & expression
                    ' A failed evaluation ends the loop, so this block and every later one stay
                    ' unevaluated in the returned text.
                    _executed = True
                End Try
            Else
                _executed = True
            End If
        End While

        Return expression
    End Function

    Public Function TrimAfterDelimiter(ByVal text As String) As String

        ' find index of first delimeter from the list of delimetrs
        Dim _index1 As Integer = text.IndexOf("|")
        ' Each index is the delimiter position, so the text is cut just before it and trimmed.
        ' Example: "Smith |12" is cut at 6, giving "Smith". A delimiter at position 0 is ignored.
        Dim _index2 As Integer = text.IndexOf("><") ' this is due to popup that may truncate string from calendar invite

        ' "" skips the cutting and returns "". When both delimiters are present, the earlier one
        ' wins: "A><B|C" becomes "A".
        If text > "" Then
            If _index1 > 0 Then
                If _index2 > 0 Then
                    If _index1 < _index2 Then
                        text = text.Substring(0, _index1)
                    Else
                        text = text.Substring(0, _index2)
                    End If

                Else
                    text = text.Substring(0, _index1)
                End If
            Else
                If _index2 > 0 Then
                    text = text.Substring(0, _index2)
                End If
            End If
        End If

        Return text.Trim()

    End Function

    ''' <summary>
    ''' Copies a stored calendar entry onto a record and its calendar item. A Nothing source leaves
    ''' the target untouched. A Nothing target gets a new record whose item belongs to MainForm's
    ''' calendar. Because target is ByRef, the caller receives that new record.
    ''' </summary>
    Public Sub ConvertCalendarItem(ByVal source As OblaTia.OblaTia.MyCalendarData, ByRef target As OblaTia.OblaTia.MySoftProData)
        If source Is Nothing Then Exit Sub

        'empty object
        If target Is Nothing Then
            target = New OblaTia.OblaTia.MySoftProData
            target.CalendarItem = New CalendarItem(MainForm.MainCalendar)
            target.FirmFile = ""
        End If
        ' An existing target must already have a CalendarItem, because these assignments use it
        ' directly.
        target.CalendarItem.StartDate = source.StartDate
        target.StartDate = source.StartDate
        target.CalendarItem.EndDate = source.EndDate

        ' Empty source text leaves any existing item text in place.
        If source.ItemText > "" Then
            target.CalendarItem.Text = source.ItemText
            target.ItemText = source.ItemText
        End If
        target.CalendarItem.BackgroundColor = System.Drawing.Color.FromName(source.Color)
        target.ItemId = source.ID

        If File.Exists(source.Image) Then
            ' Reading the bytes first means the image decodes from memory, and the file itself is
            ' not held open by the image.
            Dim _data As Byte() = System.IO.File.ReadAllBytes(source.Image)
            Dim _memFile As New MemoryStream(_data)
            target.CalendarItem.Image = System.Drawing.Image.FromStream(_memFile)
            target.ItemImage = source.Image
        End If

        ' Only "Left" and "Right" change the alignment, mapping to West and East. Any other value
        ' keeps the item's default.
        Select Case source.ImageAllign
            Case "Left"
                target.CalendarItem.ImageAlign = CalendarItemImageAlign.West
            Case "Right"
                target.CalendarItem.ImageAlign = CalendarItemImageAlign.East
        End Select
        ' Pattern is numeric text cast to a HatchStyle, and PatternColor is an ARGB integer. The
        ' pattern color is applied only when a pattern is set.
        If Not source.Pattern Is Nothing Then
            If source.Pattern.Length > 0 Then
                target.CalendarItem.Pattern = CType(CInt(source.Pattern), System.Drawing.Drawing2D.HatchStyle)
                If source.PatternColor.Length > 0 Then
                    target.CalendarItem.PatternColor = System.Drawing.Color.FromArgb(CInt(source.PatternColor))
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns True only when the resolved settings path differs from the default file under the
    ''' Program Files folder. The comparisons ignore case because of Option Compare Text. A path
    ''' such as C:\SF\DATA\DVT.MDB therefore gives True.
    ''' </summary>
    Public Function IsSameUserProfile() As Boolean

        Dim _result As Boolean = False

        ' location of default dialy company file;
        Dim _folder As String = Environment.ExpandEnvironmentVariables("%programfiles%\Softpro\Data\Dvt.mdb")
        ' Expanding the settings path lets a stored path that contains environment variables
        ' compare equal to the default path.
        Dim _file As String = Environment.ExpandEnvironmentVariables(SettingsFilePath)
        If Not _folder.ToUpper = _file And Not _folder = _file Then
            _result = True
        End If

        Return _result

    End Function

End Module
End Namespace
