Imports System.Runtime.InteropServices

Namespace App
Friend Class DebuggerDetection
    ''' <summary>
    ''' Set only by CheckWindow. IsBeingDebugged clears it before each window scan; it is shared, so
    ''' concurrent scans share one flag.
    ''' </summary>
    Private Shared debuggerWindowFound As Boolean

    Friend Const ProcessQueryAccess As UInt32 = &H400
    Friend Const ExecuteReadWrite As UInteger = &H40
    Friend Const NoFlags As Integer = 0

    <DllImport("kernel32.dll", EntryPoint:="SetLastError", ExactSpelling:=True)>
    Friend Shared Sub SetLastError(ByVal errorCode As UInt32)
    End Sub
    <DllImport("kernel32.dll", EntryPoint:="CloseHandle", ExactSpelling:=True)>
    Friend Shared Function CloseHandle(ByVal handle As IntPtr) As Integer
    End Function
    <DllImport("kernel32.dll", EntryPoint:="OpenProcess", ExactSpelling:=True)>
    Friend Shared Function OpenProcess(ByVal desiredAccess As UInt32, ByVal inheritHandle As Integer, ByVal processId As UInt32) As IntPtr
    End Function
    <DllImport("kernel32.dll", EntryPoint:="GetCurrentProcessId", ExactSpelling:=True)>
    Friend Shared Function GetCurrentProcessId() As UInteger
    End Function
    <DllImport("kernel32.dll", EntryPoint:="LoadLibrary", CharSet:=CharSet.Auto, SetLastError:=True)>
    Friend Shared Function LoadLibrary(ByVal fileName As String) As IntPtr
    End Function

    ''' <summary>
    ''' Sequential layout with pointer-sized fields; field order must match the native structure it
    ''' receives.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Friend Class ProcessBasicInformation
        Friend Reserved1 As IntPtr
        Friend PebBaseAddress As IntPtr
        Friend Reserved2 As IntPtr
        Friend UniqueProcessId As IntPtr
        Friend Reserved3 As IntPtr
        Friend InheritedFromUniqueProcessId As IntPtr
    End Class

    ''' <summary>
    ''' Each GetProcAddress import hands the export back as a delegate of the declared signature. A
    ''' mismatched signature corrupts the call, and a missing export gives Nothing.
    ''' </summary>
    Friend Delegate Function NtQueryProcessDelegate(ByVal ProcessHandle As IntPtr, ByVal ProcessInformationClass As Integer, ByVal ProcessInformation As ProcessBasicInformation, ByVal ProcessInformationLength As UInteger, <Out()> ByRef ReturnLength As UInteger) As Integer
    <DllImport("kernel32.dll", EntryPoint:="GetProcAddress", ExactSpelling:=True, CharSet:=CharSet.Ansi)>
    Friend Shared Function GetProcessInfoProc(ByVal moduleHandle As IntPtr, ByVal procName As String) As NtQueryProcessDelegate
    End Function

    Friend Delegate Function NtQueryDebugPortDelegate(ByVal ProcessHandle As IntPtr, ByVal ProcessInformationClass As Integer, <Out()> ByRef debugPort As UInteger, ByVal ProcessInformationLength As UInteger, <Out()> ByRef ReturnLength As UInteger) As Integer
    <DllImport("kernel32.dll", EntryPoint:="GetProcAddress", ExactSpelling:=True, CharSet:=CharSet.Ansi)>
    Friend Shared Function GetDebugPortProc(ByVal moduleHandle As IntPtr, ByVal procName As String) As NtQueryDebugPortDelegate
    End Function

    Friend Delegate Function IsDebuggerPresentDelegate() As Integer
    <DllImport("kernel32.dll", EntryPoint:="GetProcAddress", ExactSpelling:=True, CharSet:=CharSet.Ansi)>
    Friend Shared Function GetIsDebuggerPresentProc(ByVal moduleHandle As IntPtr, ByVal procName As String) As IsDebuggerPresentDelegate
    End Function

    Friend Delegate Sub OutputDebugStringDelegate(<MarshalAs(UnmanagedType.LPStr)> ByVal lpOutputString As String)
    <DllImport("kernel32.dll", EntryPoint:="GetProcAddress", ExactSpelling:=True, CharSet:=CharSet.Ansi)>
    Friend Shared Function GetOutputDebugStringProc(ByVal moduleHandle As IntPtr, ByVal procName As String) As OutputDebugStringDelegate
    End Function

    Friend Delegate Function EnumWindowsProc(ByVal wnd As IntPtr, ByVal lParam As IntPtr) As Integer
    Friend Delegate Function EnumWindowsDelegate(ByVal lpEnumFunc As EnumWindowsProc, ByVal lParam As IntPtr) As Integer
    <DllImport("kernel32.dll", EntryPoint:="GetProcAddress", ExactSpelling:=True, CharSet:=CharSet.Ansi)>
    Friend Shared Function GetEnumWindowsProc(ByVal moduleHandle As IntPtr, ByVal procName As String) As EnumWindowsDelegate
    End Function

    <DllImport("user32.dll", EntryPoint:="GetClassName", CharSet:=CharSet.Auto)>
    Friend Shared Function GetClassName(ByVal wnd As IntPtr, ByVal className As System.Text.StringBuilder, ByVal maxCount As Int32) As Int32
    End Function

    Friend Delegate Function CheckRemoteDebuggerDelegate(ByVal hProcess As IntPtr, ByRef pbDebuggerPresent As Integer) As Integer
    <DllImport("kernel32.dll", EntryPoint:="GetProcAddress", ExactSpelling:=True, CharSet:=CharSet.Ansi)>
    Friend Shared Function GetCheckRemoteDebuggerProc(ByVal moduleHandle As IntPtr, ByVal procName As String) As CheckRemoteDebuggerDelegate
    End Function

    ''' <summary>
    ''' EnumWindows callback. Returning 0 stops enumeration at the first class that matches,
    ''' ignoring case; 1 moves on to the next window.
    ''' </summary>
    Private Shared Function CheckWindow(ByVal wnd As IntPtr, ByVal lParam As IntPtr) As Integer
        Dim debuggerClasses = New String() {"OLLYDBG"}
        Dim className As String = GetWindowClassName(wnd)
        For Each candidate In debuggerClasses
            If String.Compare(className, candidate, True) = 0 Then
                debuggerWindowFound = True
                Return 0
            End If
        Next
        Return 1
    End Function
    Friend Shared Function GetWindowClassName(ByVal wnd As IntPtr) As String
        ' Longer class names are truncated. A failed call leaves the string empty, which matches
        ' nothing.
        Const bufferSize As Integer = 260
        Dim builder As New System.Text.StringBuilder(bufferSize)
        GetClassName(wnd, builder, builder.Capacity)
        Return builder.ToString
    End Function
    ''' <summary>
    ''' Returns True at the first check that finds a debugger and skips the rest. Any unexpected
    ''' exception ends the checks and yields False.
    ''' </summary>
    Friend Shared Function IsBeingDebugged() As Boolean
        Try
            ' Catches managed debuggers; the native checks below cover debuggers the runtime does
            ' not know about.
            If Debugger.IsAttached Then
                Return True
            End If

            Dim libraryHandle = LoadLibrary(StringTable.B(54364))

            ' A Nothing delegate simply skips this check.
            Dim isDebuggerPresent = GetIsDebuggerPresentProc(libraryHandle, StringTable.B(54389))
            If isDebuggerPresent IsNot Nothing Then
                If isDebuggerPresent.Invoke() Then Return True
            End If

            Dim processId = GetCurrentProcessId()
            ' &H400 grants query access. The handle is closed in the Finally even when a debugger
            ' is reported.
            Dim hProcess = OpenProcess(ProcessQueryAccess, 0, processId)
            If hProcess <> IntPtr.Zero Then
                Try
                    Dim checkRemoteDebugger = GetCheckRemoteDebuggerProc(libraryHandle, StringTable.B(54424))
                    If checkRemoteDebugger IsNot Nothing Then
                        Dim debuggerPresent As Integer = 0
                        ' The out flag is trusted only after the call itself reports success.
                        If checkRemoteDebugger(hProcess, debuggerPresent) Then
                            If debuggerPresent Then Return True
                        End If
                    End If
                Finally
                    CloseHandle(hProcess)
                End Try
            End If

            ' CloseHandle on an invalid handle raises an exception only when a debugger is
            ' attached, so a caught exception counts as detection.
            Dim closeFailed As Boolean = False
            Try
                CloseHandle(New IntPtr(&H12345678))
            Catch
                closeFailed = True
            End Try

            If closeFailed Then Return True

            ' Failures in the window scan are swallowed so they cannot turn into a detection.
            Try
                Dim windowLibrary = LoadLibrary(StringTable.B(54477))

                Dim enumWindows = GetEnumWindowsProc(windowLibrary, StringTable.B(54498))
                If enumWindows IsNot Nothing Then
                    ' Reset first because the flag outlives each call.
                    debuggerWindowFound = False
                    Dim result = enumWindows(New EnumWindowsProc(AddressOf CheckWindow), IntPtr.Zero)
                    If debuggerWindowFound Then Return True
                End If
            Catch
            End Try
        Catch
        End Try
        Return False
    End Function
End Class
End Namespace
