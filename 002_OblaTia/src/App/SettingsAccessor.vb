Namespace App
    ''' <summary>Settings values that the user's setup overrides for this run, by name.</summary>
    Public Class SettingsAccessor
        Public Shared ReadOnly Settings As New SettingsAccessor
        Public ReadOnly UserOverrides As New Dictionary(Of String, String)

        Public Sub SetUserOverride(ByVal name As String, ByVal value As String)
            UserOverrides(name) = value
        End Sub
    End Class
End Namespace
