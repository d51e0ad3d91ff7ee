' Declares kernel32 timer-queue and semaphore functions and mscoree's strong-name check, plus flag
' constants. TimerQueueTimer calls the timer pair with DefaultTimerQueue.
' SuppressUnmanagedCodeSecurity removes the per-call security stack walk for these calls.
' Signatures must match the native functions exactly, since the marshaller trusts them.
Imports System.Runtime.InteropServices


Namespace App
<System.Security.SuppressUnmanagedCodeSecurity()> _
Friend Class NativeMethods

#Region "Constants"
    Friend Const TimerPeriod As UInteger = 32UI
    Friend Const FlagHighBit As Integer = 32768
    Friend Const FlagMaskPair As Integer = 24576
    Friend Const FlagNone As Integer = 0
    Friend Const FlagBit11 As Integer = 2048
    Friend Const OptionThree As Integer = 3
    Friend Const OptionFour As Integer = 4
    Friend Const OptionOne As Integer = 1
    ''' <summary>
    ''' FlagHighBitThree equals FlagHighBit plus OptionThree, and FlagHighBitFour equals FlagHighBit
    ''' plus OptionFour.
    ''' </summary>
    Friend Const FlagHighBitThree As Integer = 32771
    Friend Const FlagHighBitFour As Integer = 32772
    ''' <summary>
    ''' Equals FlagMaskPair plus FlagBit11 plus OptionOne.
    ''' </summary>
    Friend Const FlagCombined As Integer = 26625

    ''' <summary>
    ''' A zero queue handle makes CreateTimerQueueTimer use the process default timer queue.
    ''' </summary>
    Friend Shared DefaultTimerQueue As IntPtr = IntPtr.Zero
#End Region


#Region "Interop PInvokes"
    ''' <summary>
    ''' newTimer receives the handle. The callback delegate must stay referenced on the managed side
    ''' for the timer's lifetime, because native code holds only a function pointer.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="CreateTimerQueueTimer", ExactSpelling:=True, CharSet:=CharSet.Auto)> _
    Friend Shared Function CreateTimerQueueTimer(ByRef newTimer As IntPtr, ByVal timerQueue As IntPtr, ByVal callback As TimerWaitCallback, ByVal parameter As IntPtr, ByVal dueTime As UInteger, ByVal period As UInteger, ByVal flags As UInteger) As Boolean
    End Function

    <DllImport("kernel32.dll", EntryPoint:="DeleteTimerQueueTimer", ExactSpelling:=True, CharSet:=CharSet.Auto)> _
    Friend Shared Function DeleteTimerQueueTimer(ByVal timerQueue As IntPtr, ByVal timer As IntPtr, ByVal completionEvent As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' SetLastError lets Marshal.GetLastWin32Error report why a zero handle came back.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="CreateSemaphore", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Friend Shared Function CreateSemaphore(ByVal semaphoreAttributes As IntPtr, ByVal initialCount As Integer, ByVal maximumCount As Integer, ByVal name As String) As IntPtr
    End Function

    <DllImport("kernel32.dll", EntryPoint:="ReleaseSemaphore", SetLastError:=True)> _
    Friend Shared Function ReleaseSemaphore(ByVal semaphore As IntPtr, ByVal releaseCount As Integer, <Out()> ByRef previousCount As Integer) As Boolean
    End Function

    ''' <summary>
    ''' wasVerified is written by the native call; the Boolean return is its overall result.
    ''' </summary>
    <DllImport("mscoree.dll", EntryPoint:="StrongNameSignatureVerificationEx", CharSet:=CharSet.Unicode)> _
    Friend Shared Function StrongNameSignatureVerificationEx(ByVal filePath As String, ByVal forceVerification As Boolean, ByRef wasVerified As Boolean) As Boolean
    End Function
#End Region
End Class
End Namespace
