Imports System.Security.Principal

Namespace OblaTia
Public Class WindowsUser

    ''' <summary>
    ''' Queried anew on every read, so it follows any impersonation active at that moment.
    ''' </summary>
    Public ReadOnly Property User() As String
        Get
            Dim i As WindowsIdentity = WindowsIdentity.GetCurrent()
            Return i.Name
        End Get
    End Property

End Class
End Namespace
