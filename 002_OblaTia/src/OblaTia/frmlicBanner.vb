Namespace OblaTia
''' <summary>The banner shown while the licence is being activated.</summary>
Public Class frmlicBanner
    Inherits System.Windows.Forms.Form
    Private ReadOnly BannerLabel As New System.Windows.Forms.Label With {.Dock = System.Windows.Forms.DockStyle.Fill, .TextAlign = System.Drawing.ContentAlignment.MiddleCenter}

    Public Sub New()
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        ClientSize = New System.Drawing.Size(320, 60)
        ShowInTaskbar = False
        Controls.Add(BannerLabel)
    End Sub

    Public Property BannerText() As String
        Get
            Return BannerLabel.Text
        End Get
        Set(ByVal value As String)
            BannerLabel.Text = value
        End Set
    End Property
End Class
End Namespace
