Imports System.Runtime.InteropServices

Namespace OblaTia
''' <summary>
''' Opens a closing file in the ProForm program named by the user's ProformPath setting and brings
''' its window forward through the user32 declarations of SetupHelper.
''' </summary>
Public Class ProFormOperations
    Private Const RestoreWindow As Integer = 9
    Private Const KeepSizeAndPosition As UInteger = &H3UI

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure MENUITEMINFO
        Public cbSize As Integer
        Public fMask As Integer
        Public fType As Integer
        Public fState As Integer
        Public wID As Integer
        Public hSubMenu As Integer
        Public hbmpChecked As Integer
        Public hbmpUnchecked As Integer
        Public dwItemData As Integer
        Public dwTypeData As String
        Public cch As Integer
        Public hbmpItem As Integer
    End Structure

    Public Shared Sub Main(ByVal path As String)
        Dim proform As Process = Process.Start(App.DataAccess.DataHost.MainForm.MyUserSettings.ProformPath, """" & path & """")
        Try
            proform.WaitForInputIdle(10000)
            App.SetupHelper.ShowWindow(proform.MainWindowHandle, RestoreWindow)
            App.SetupHelper.SetWindowPos(proform.MainWindowHandle, IntPtr.Zero, 0, 0, 0, 0, KeepSizeAndPosition)
        Catch ex As TypeLoadException
            ' No user32 (or no such entry) on this system: ProForm runs with the file, its window
            ' stays where it opened.
        End Try
    End Sub
End Class
End Namespace
