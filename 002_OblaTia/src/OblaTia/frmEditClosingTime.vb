Option Compare Text

Namespace OblaTia
Public Class frmEditClosingTime
    Public TheCalendarItem As System.Windows.Forms.Calendar.CalendarItem

    Private Sub frmEditClosingTime_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The value is in minutes and CInt rounds fractional minutes; it must lie within the
        ' designer range of 0 to 200000, or the assignment throws.
        _nudTimeDelta.Value = CInt(TheCalendarItem.EndDate.Subtract(TheCalendarItem.StartDate).TotalMinutes)
    End Sub

    ''' <summary>
    ''' Bestätigen, dass dieser Eintrag durchgeführt wird
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Bestätigen, dass dieser Eintrag durchgeführt wird</remarks>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnOK.Click
        Dim BLL As New ClosingTimeChangeBLL
        ' The change is saved before the item's end time is updated, with the current Windows user
        ' name.
        BLL.InsertRecord(CStr(TheCalendarItem.Tag.FirmFile), TheCalendarItem.StartDate, CInt(_nudTimeDelta.Value), False, System.Environment.UserName)
        TheCalendarItem.EndDate = TheCalendarItem.StartDate.AddMinutes(_nudTimeDelta.Value)
        Me.Close()
        ' The main view refresh runs after this form has closed.
        Global.App.DataAccess.DataHost.MainForm.RefreshIntervalTimer_Tick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Zurück auf die vorherige Aktivität
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Zurück auf die vorherige Aktivität</remarks>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnTimeSpeedDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnTimeSpeedDown.Click
        ' The step is applied only while the result stays above zero.
        If _nudTimeDelta.Value - Global.App.DataAccess.DataHost.MainForm.MyUserSettings.SpeedWheel > 0 Then
            _nudTimeDelta.Value -= Global.App.DataAccess.DataHost.MainForm.MyUserSettings.SpeedWheel
        End If
    End Sub

    Private Sub btnTimeSpeedUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnTimeSpeedUp.Click
        ' The step is applied only while the result stays at or below the designer maximum of 200000.
        If _nudTimeDelta.Value + Global.App.DataAccess.DataHost.MainForm.MyUserSettings.SpeedWheel <= _nudTimeDelta.Maximum Then
            _nudTimeDelta.Value += Global.App.DataAccess.DataHost.MainForm.MyUserSettings.SpeedWheel
        End If
    End Sub
End Class
End Namespace
