' Wraps a native semaphore as a WaitHandle so it can be waited on like any .NET handle. Each
' constructor calls NativeMethods.CreateSemaphore and gives the returned pointer to the base
' Handle. Release then hands counts back through NativeMethods.ReleaseSemaphore on that same
' handle.
Imports System.Runtime.InteropServices

Namespace App
    Friend Class NamedSemaphore
        Inherits System.Threading.WaitHandle

        Friend Sub New(ByVal initialCount As Integer, ByVal maximumCount As Integer)
            Me.New(initialCount, maximumCount, Nothing)
        End Sub

        Friend Sub New(ByVal initialCount As Integer, ByVal maximumCount As Integer, ByVal name As String)
            Dim semaphoreHandle As IntPtr = NativeMethods.CreateSemaphore(IntPtr.Zero, initialCount, maximumCount, name)
            MyBase.Handle = semaphoreHandle
        End Sub

        Friend Sub New(ByVal initialCount As Integer, ByVal maximumCount As Integer, ByVal name As String, <Out()> ByRef createdNew As Boolean)
            createdNew = False
            Dim semaphoreHandle As IntPtr = NativeMethods.CreateSemaphore(IntPtr.Zero, initialCount, maximumCount, name)
            Dim errorCode As Integer = Marshal.GetLastWin32Error()
            ' createdNew is False only when the error read straight after the create call is 183;
            ' every other code gives True.
            createdNew = Not (errorCode = 183)
            MyBase.Handle = semaphoreHandle
        End Sub

        Friend Function Release() As Integer
            Return Me.Release(1)
        End Function

        Friend Function Release(ByVal releaseCount As Integer) As Integer
            Dim previousCount As Integer = 0
            ' Failure throws a plain Exception with no message. Success returns the count before
            ' the release, e.g. 1 before releasing 2, which leaves 3.
            If Not NativeMethods.ReleaseSemaphore(MyBase.Handle, releaseCount, previousCount) Then
                Throw New Exception()
            End If
            Return previousCount
        End Function
    End Class
End Namespace
