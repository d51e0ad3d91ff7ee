Namespace My
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.EnableVisualStyles = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        ''' <summary>The main window, which the data classes and the licence dialogs reach through DataHost.</summary>
        Protected Overrides Sub OnCreateMainForm()
            Dim main As New Global.OblaTia.OblaTia.frmOblaTia
            Global.App.DataAccess.DataHost.MainForm = main
            Global.App.DataAccess.DataHost.T = main.LicenseOblaTia
            Me.MainForm = main
        End Sub
    End Class
End Namespace
