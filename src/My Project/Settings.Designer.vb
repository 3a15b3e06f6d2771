Namespace My

    ''' <summary>
    ''' Valores de FormMain que se guardan al cerrar y se cargan al iniciar (ámbito de usuario)
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property FormMain_Left() As Integer
            Get
                Return CType(Me("FormMain_Left"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("FormMain_Left") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property FormMain_Top() As Integer
            Get
                Return CType(Me("FormMain_Top"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("FormMain_Top") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("300")> _
        Public Property FormMain_Width() As Integer
            Get
                Return CType(Me("FormMain_Width"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("FormMain_Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("200")> _
        Public Property FormMain_Height() As Integer
            Get
                Return CType(Me("FormMain_Height"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("FormMain_Height") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property FormMain_TopMost() As Boolean
            Get
                Return CType(Me("FormMain_TopMost"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("FormMain_TopMost") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property FormMain_MostrarSoloLaHora() As Boolean
            Get
                Return CType(Me("FormMain_MostrarSoloLaHora"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("FormMain_MostrarSoloLaHora") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Beige")> _
        Public Property ForMain_BackColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("ForMain_BackColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ForMain_BackColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Window")> _
        Public Property ForMain_TextBoxHoraSuperiorBackColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("ForMain_TextBoxHoraSuperiorBackColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ForMain_TextBoxHoraSuperiorBackColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("WindowText")> _
        Public Property ForMain_TextBoxHoraSuperiorForeColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("ForMain_TextBoxHoraSuperiorForeColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ForMain_TextBoxHoraSuperiorForeColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Window")> _
        Public Property ForMain_TextBoxHoraInferiorBackColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("ForMain_TextBoxHoraInferiorBackColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ForMain_TextBoxHoraInferiorBackColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("WindowText")> _
        Public Property ForMain_TextBoxHoraInferiorForeColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("ForMain_TextBoxHoraInferiorForeColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ForMain_TextBoxHoraInferiorForeColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property FormMain_TimeZoneInfoSuperior() As String
            Get
                Return CType(Me("FormMain_TimeZoneInfoSuperior"), String)
            End Get
            Set(ByVal value As String)
                Me("FormMain_TimeZoneInfoSuperior") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property FormMain_TimeZoneInfoInferior() As String
            Get
                Return CType(Me("FormMain_TimeZoneInfoInferior"), String)
            End Get
            Set(ByVal value As String)
                Me("FormMain_TimeZoneInfoInferior") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.ZonasHorarias.My.MySettings
            Get
                Return Global.ZonasHorarias.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
