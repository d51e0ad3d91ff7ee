Namespace App.DataAccess
    ''' <summary>
    ''' The running program's main window and its licence, set at start for the classes that reach
    ''' them from outside the window.
    ''' </summary>
    Public NotInheritable Class DataHost
        Public Shared MainForm As Global.OblaTia.OblaTia.frmOblaTia
        Public Shared T As Global.OblaTia.LicenseOblaTia
    End Class
End Namespace
