''' <summary>
''' The company setup window: SharedDirectoryBox holds the shared directory that the company settings live in.
''' </summary>
Public Class Setup
    Inherits Form
    Friend WithEvents SharedDirectoryBox As TextBox
    Friend WithEvents SaveButton As Button
    Private Tools As New SetupTools
    Private Settings As CompanySetup

    Public Sub New()
        SharedDirectoryBox = New TextBox With {.Location = New Point(12, 12), .Width = 360, .ReadOnly = True}
        SaveButton = New Button With {.Location = New Point(12, 44), .Width = 120, .Text = "Save"}
        Controls.AddRange(New Control() {SharedDirectoryBox, SaveButton})
        ClientSize = New Size(384, 80)
        Text = "OblaTia Setup"
    End Sub

    Private Sub Setup_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Settings = Tools.GetCustomSettings(New CompanySetup)
        If Settings Is Nothing Then
            Close()
            Return
        End If
        SharedDirectoryBox.Text = Settings.SharedDirectory
        Tools.CheckForUpdate(Me)
    End Sub

    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click
        If Settings.CustomDisplay Is Nothing OrElse Settings.CustomDisplay.Count = 0 Then
            Settings.CustomDisplay = Tools.NewSetupData
        End If
        ' The ProForm database comes from ProForm's own registry record when the settings name none.
        If Settings.ProFormDatabaseName = "" Then
            If ProFormDatabaseInformation.IsProFormSQLorMDB = "MDB" Then
                Settings.ProFormDatabaseName = ProFormDatabaseInformation.ProFormMDBPath
            Else
                Settings.ProFormDatabaseName = ProFormDatabaseInformation.ProFormDatabase
            End If
            Settings.ProFormDbServer = ProFormDatabaseInformation.ProFormServer
        End If
        Tools.SaveXML(Settings)
    End Sub
End Class
