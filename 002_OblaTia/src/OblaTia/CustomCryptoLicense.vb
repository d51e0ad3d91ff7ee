Namespace OblaTia
''' <summary>OblaTia's licence, on the licensing core's CalendarState.</summary>
Public Class CustomCryptoLicense
    Inherits App.CalendarState

    Public Sub New()
    End Sub

    Public Sub New(ByVal validationKey As String)
        Me.ValidationKey = validationKey
    End Sub
End Class
End Namespace
