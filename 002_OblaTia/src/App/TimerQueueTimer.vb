' Runs a managed EventHandler from a Win32 timer-queue timer, after dueTime milliseconds and then
' every period milliseconds. Disposing deletes the native timer.
Namespace App
' <summary>
' Implements a System.Timers.Timer equivalent
' </summary>
<System.Security.SuppressUnmanagedCodeSecurity()> _
Friend Class TimerQueueTimer
    Implements IDisposable


#Region "Fields"
    Private _timerHandle As IntPtr
    ''' <summary>
    ''' Kept in a field so the delegate handed to native code is not garbage-collected while the
    ''' timer exists.
    ''' </summary>
    Private _waitCallback As TimerWaitCallback
    Private _tick As EventHandler
#End Region


#Region "Constructors"
    Friend Sub New(ByVal dueTime As UInteger, ByVal period As UInteger, ByVal tick As EventHandler)
        _tick = tick
        _waitCallback = New TimerWaitCallback(AddressOf OnTimer)
        ' The flags value 32 equals NativeMethods.TimerPeriod. On failure a bare Exception with no
        ' message is thrown.
        If Not NativeMethods.CreateTimerQueueTimer(_timerHandle, NativeMethods.DefaultTimerQueue, _waitCallback, IntPtr.Zero, dueTime, period, 32UI) Then
            Throw New Exception()
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Runs on a timer-queue thread, not the UI thread. A handler that touches controls must
    ''' marshal to the UI thread.
    ''' </summary>
    Private Sub OnTimer(ByVal parameter As IntPtr, ByVal timerFired As Integer)
        If _tick IsNot Nothing Then
            _tick.Invoke(Me, EventArgs.Empty)
        End If
    End Sub


#Region "Public Methods"
    Private Sub IDisposable_Dispose() Implements IDisposable.Dispose
        DeleteTimer()
    End Sub

    Friend Sub DeleteTimer()
        If _timerHandle <> IntPtr.Zero Then
            ' A zero completion event marks the timer for deletion without waiting for running
            ' callbacks. Clearing the handle makes repeated calls no-ops.
            Dim result As Boolean = NativeMethods.DeleteTimerQueueTimer(IntPtr.Zero, _timerHandle, IntPtr.Zero)
            _timerHandle = IntPtr.Zero
        End If
    End Sub
#End Region
End Class
End Namespace
