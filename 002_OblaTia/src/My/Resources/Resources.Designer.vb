Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Public Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Public ReadOnly Property arrow_Down_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_Down_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property arrow_up_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_up_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property OblaTia() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("OblaTia", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property Setup() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Setup", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property Stock_Index_Up_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stock_Index_Up_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property ResString5() As String
            Get
                Return ResourceManager.GetString("ResString5", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString6() As String
            Get
                Return ResourceManager.GetString("ResString6", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString7() As String
            Get
                Return ResourceManager.GetString("ResString7", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString8() As String
            Get
                Return ResourceManager.GetString("ResString8", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString9() As String
            Get
                Return ResourceManager.GetString("ResString9", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString10() As String
            Get
                Return ResourceManager.GetString("ResString10", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString11() As String
            Get
                Return ResourceManager.GetString("ResString11", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString12() As String
            Get
                Return ResourceManager.GetString("ResString12", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString14() As String
            Get
                Return ResourceManager.GetString("ResString14", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString16() As String
            Get
                Return ResourceManager.GetString("ResString16", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString18() As String
            Get
                Return ResourceManager.GetString("ResString18", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString20() As String
            Get
                Return ResourceManager.GetString("ResString20", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString21() As String
            Get
                Return ResourceManager.GetString("ResString21", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString23() As String
            Get
                Return ResourceManager.GetString("ResString23", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString25() As String
            Get
                Return ResourceManager.GetString("ResString25", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString27() As String
            Get
                Return ResourceManager.GetString("ResString27", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString29() As String
            Get
                Return ResourceManager.GetString("ResString29", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString31() As String
            Get
                Return ResourceManager.GetString("ResString31", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString32() As String
            Get
                Return ResourceManager.GetString("ResString32", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString36() As String
            Get
                Return ResourceManager.GetString("ResString36", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString37() As String
            Get
                Return ResourceManager.GetString("ResString37", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString38() As String
            Get
                Return ResourceManager.GetString("ResString38", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString39() As String
            Get
                Return ResourceManager.GetString("ResString39", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString40() As String
            Get
                Return ResourceManager.GetString("ResString40", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString41() As String
            Get
                Return ResourceManager.GetString("ResString41", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString42() As String
            Get
                Return ResourceManager.GetString("ResString42", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString43() As String
            Get
                Return ResourceManager.GetString("ResString43", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString44() As String
            Get
                Return ResourceManager.GetString("ResString44", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString45() As String
            Get
                Return ResourceManager.GetString("ResString45", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString46() As String
            Get
                Return ResourceManager.GetString("ResString46", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString47() As String
            Get
                Return ResourceManager.GetString("ResString47", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString48() As String
            Get
                Return ResourceManager.GetString("ResString48", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString49() As String
            Get
                Return ResourceManager.GetString("ResString49", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString50() As String
            Get
                Return ResourceManager.GetString("ResString50", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString51() As String
            Get
                Return ResourceManager.GetString("ResString51", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString52() As String
            Get
                Return ResourceManager.GetString("ResString52", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString53() As String
            Get
                Return ResourceManager.GetString("ResString53", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString54() As String
            Get
                Return ResourceManager.GetString("ResString54", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString55() As String
            Get
                Return ResourceManager.GetString("ResString55", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString56() As String
            Get
                Return ResourceManager.GetString("ResString56", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString57() As String
            Get
                Return ResourceManager.GetString("ResString57", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString58() As String
            Get
                Return ResourceManager.GetString("ResString58", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString59() As String
            Get
                Return ResourceManager.GetString("ResString59", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString60() As String
            Get
                Return ResourceManager.GetString("ResString60", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString61() As String
            Get
                Return ResourceManager.GetString("ResString61", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString62() As String
            Get
                Return ResourceManager.GetString("ResString62", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString63() As String
            Get
                Return ResourceManager.GetString("ResString63", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString65() As String
            Get
                Return ResourceManager.GetString("ResString65", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString66() As String
            Get
                Return ResourceManager.GetString("ResString66", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString67() As String
            Get
                Return ResourceManager.GetString("ResString67", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString68() As String
            Get
                Return ResourceManager.GetString("ResString68", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString70() As String
            Get
                Return ResourceManager.GetString("ResString70", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString72() As String
            Get
                Return ResourceManager.GetString("ResString72", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString73() As String
            Get
                Return ResourceManager.GetString("ResString73", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString74() As String
            Get
                Return ResourceManager.GetString("ResString74", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString75() As String
            Get
                Return ResourceManager.GetString("ResString75", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString77() As String
            Get
                Return ResourceManager.GetString("ResString77", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString78() As String
            Get
                Return ResourceManager.GetString("ResString78", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString79() As String
            Get
                Return ResourceManager.GetString("ResString79", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ResString80() As String
            Get
                Return ResourceManager.GetString("ResString80", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
