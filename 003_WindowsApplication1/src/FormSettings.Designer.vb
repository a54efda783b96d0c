Friend NotInheritable Class FormSettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    <Global.System.Configuration.UserScopedSetting()> _
    <Global.System.Configuration.DefaultSettingValueAttribute("789, 634")> _
    Public Property FormSize() As Global.System.Drawing.Size
        Get
            Return CType(Me("FormSize"), Global.System.Drawing.Size)
        End Get
        Set(ByVal value As Global.System.Drawing.Size)
            Me("FormSize") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSetting()> _
    <Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property FormId() As String
        Get
            Return CType(Me("FormId"), String)
        End Get
        Set(ByVal value As String)
            Me("FormId") = value
        End Set
    End Property
End Class
