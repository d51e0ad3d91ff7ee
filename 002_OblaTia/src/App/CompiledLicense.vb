Namespace App

''' <summary>
''' License handed out by AssemblyLicenseProvider. It keeps no copy of the key; it reads it from the
''' state on each access.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> _
Friend Class CompiledLicense
    Inherits System.ComponentModel.License

    Private licenseState As CalendarState

    Public Sub New(ByVal state As CalendarState)
        Me.licenseState = state
    End Sub

    Public Overrides ReadOnly Property LicenseKey() As String
        Get
            Return licenseState.SerialNumber
        End Get
    End Property

    ''' <summary>
    ''' Disposing the license passes on to the state it wraps.
    ''' </summary>
    Public Overrides Sub Dispose()
        licenseState.YB()
    End Sub

    Public ReadOnly Property Data() As CalendarState
        Get
            Return licenseState
        End Get
    End Property

End Class

End Namespace
