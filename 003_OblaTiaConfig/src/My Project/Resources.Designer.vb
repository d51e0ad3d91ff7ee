Namespace My.Resources
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("OblaTiaConfig.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>The default report line of a closing; the tags are the ones SetupHelper.FillTemplate fills.</summary>
        Friend ReadOnly Property ReportText() As String
            Get
                Return ResourceManager.GetString("ReportText")
            End Get
        End Property
    End Module
End Namespace
