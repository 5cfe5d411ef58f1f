Namespace My
    ''' <summary>
    ''' The builder's user settings (view switches, SIF tags, fabric colour, SIF format).
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property AlwaysOnTop() As Boolean
            Get
                Return CType(Me("AlwaysOnTop"), Boolean)
            End Get
            Set(value As Boolean)
                Me("AlwaysOnTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property ViewStatusBar() As Boolean
            Get
                Return CType(Me("ViewStatusBar"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ViewStatusBar") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property ViewPartNumber() As Boolean
            Get
                Return CType(Me("ViewPartNumber"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ViewPartNumber") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property ViewImgOnTile() As Boolean
            Get
                Return CType(Me("ViewImgOnTile"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ViewImgOnTile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property ViewTips() As Boolean
            Get
                Return CType(Me("ViewTips"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ViewTips") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Tag4() As Boolean
            Get
                Return CType(Me("Tag4"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Tag4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property CatalogView() As Boolean
            Get
                Return CType(Me("CatalogView"), Boolean)
            End Get
            Set(value As Boolean)
                Me("CatalogView") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property Tag5IsColor() As Boolean
            Get
                Return CType(Me("Tag5IsColor"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Tag5IsColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("104, 152, 208")>
        Public Property FabricColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("FabricColor"), Global.System.Drawing.Color)
            End Get
            Set(value As Global.System.Drawing.Color)
                Me("FabricColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property Flattened() As Boolean
            Get
                Return CType(Me("Flattened"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Flattened") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property
    End Module
End Namespace
