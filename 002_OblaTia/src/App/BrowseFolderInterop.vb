Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Security
Namespace App
''' <summary>
''' Native declarations for the shell folder browser. The private constructor keeps this declaration
''' holder from being instantiated.
''' </summary>
Friend NotInheritable Class BrowseFolderInterop
    Private Sub New()
    End Sub
    Friend NotInheritable Class WindowMessages
        <DllImport("user32.dll", CharSet:=CharSet.Auto)> Public Shared Function SendMessage(ByVal wnd As HandleRef, ByVal msg As Int32, ByVal wp As Int32, ByVal lp As String) As IntPtr
        End Function
        <DllImport("user32.dll", CharSet:=CharSet.Auto)> Public Shared Function SendMessage(ByVal wnd As HandleRef, ByVal msg As Int32, ByVal wp As Int32, ByVal lp As Int32) As IntPtr
        End Function
        <DllImport("user32.dll", SetLastError:=True)> Public Shared Function FindWindowEx(ByVal hwndParent As HandleRef, ByVal hwndChildAfter As IntPtr, ByVal lpszClass As String, ByVal lpszWindow As String) As IntPtr
        End Function
        <DllImport("user32.dll", SetLastError:=True)> Public Shared Function SetWindowText(ByVal hWnd As IntPtr, ByVal lpString As String) As Boolean
        End Function
        Private Sub New()
        End Sub
    End Class
    Public Delegate Function BrowseCallbackProc(ByVal hwnd As IntPtr, ByVal msg As Int32, ByVal lParam As IntPtr, ByVal lpData As IntPtr) As Integer

    ''' <summary>
    ''' Method order must match the native allocator interface exactly. PreserveSig returns raw
    ''' results instead of turning failures into exceptions.
    ''' </summary>
    <ComImportAttribute(), GuidAttribute("00000002-0000-0000-c000-000000000046"), SuppressUnmanagedCodeSecurityAttribute(), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIUnknown)> Public Interface IShellMalloc
        <PreserveSig()> Function Alloc(ByVal cb As Int32) As IntPtr
        <PreserveSig()> Function Realloc(ByVal pv As IntPtr, ByVal cb As Int32) As IntPtr
        <PreserveSig()> Sub Free(ByVal pv As IntPtr)
        <PreserveSig()> Function GetSize(ByVal pv As IntPtr) As Int32
        <PreserveSig()> Function DidAlloc(ByVal pv As IntPtr) As Int32
        <PreserveSig()> Sub HeapMinimize()
    End Interface

    <SuppressUnmanagedCodeSecurity()> _
    Friend NotInheritable Class ShellNative
        ''' <summary>
        ''' The returned item list is allocated by the shell and must be freed through the allocator
        ''' from SHGetMalloc.
        ''' </summary>
        <DllImport("shell32.dll", CharSet:=CharSet.Auto)> _
        Public Shared Function SHBrowseForFolder(<[In]()> ByVal bi As BrowseInfo) As IntPtr
        End Function
        <DllImport("shell32.dll")> _
        Public Shared Function SHGetMalloc(<Out(), MarshalAs(UnmanagedType.LPArray, sizeparamindex:=0)> ByVal ppMalloc As IShellMalloc()) As Int32
        End Function
        ''' <summary>
        ''' pszPath must point to a buffer large enough for a full path.
        ''' </summary>
        <DllImport("shell32.dll", CharSet:=CharSet.Auto)> _
        Public Shared Function SHGetPathFromIDList(ByVal pidl As IntPtr, ByVal pszPath As IntPtr) As Boolean
        End Function
        <DllImport("shell32.dll")> _
        Public Shared Function SHGetSpecialFolderLocation(ByVal hwndOwner As IntPtr, ByVal nFolder As Int32, ByRef ppidl As IntPtr) As Int32
        End Function
        Private Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' Field order matches the native structure. With CharSet Auto, Title marshals as Unicode on
    ''' current Windows. The instance, and with it Callback, must stay reachable until the dialog
    ''' closes.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> Public Class BrowseInfo
        Public HwndOwner As IntPtr
        Public PidlRoot As IntPtr
        Public DisplayNameBuffer As IntPtr
        Public Title As String
        Public Flags As Int32
        Public Callback As BrowseCallbackProc
        Public LParam As IntPtr
        Public ImageIndex As Int32
    End Class

End Class
End Namespace
