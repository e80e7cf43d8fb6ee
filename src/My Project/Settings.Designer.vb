Namespace My
    ''' <summary>
    ''' The user settings that the program reads, each with its default.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Private Shared addedHandler As Boolean

        ''' <summary>
        ''' The first use of the settings has them saved when the program shuts down, if
        ''' SaveMySettingsOnExit asks for it.
        ''' </summary>
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    addedHandler = True
                    AddHandler Global.My.Application.Shutdown, AddressOf AutoSaveSettings
                End If
                Return defaultInstance
            End Get
        End Property

        Private Shared Sub AutoSaveSettings(ByVal sender As Object, ByVal e As EventArgs)
            If Global.My.Application.SaveMySettingsOnExit Then Global.My.Settings.Save()
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckLowQuality() As Boolean
            Get
                Return CType(Me("CheckLowQuality"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CheckLowQuality") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ClearSearch() As Boolean
            Get
                Return CType(Me("ClearSearch"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ClearSearch") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property EnableProxy() As Boolean
            Get
                Return CType(Me("EnableProxy"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("EnableProxy") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property FileName() As Integer
            Get
                Return CType(Me("FileName"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("FileName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("816, 639")> _
        Public Property FormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("FormSize"), Global.System.Drawing.Size)
            End Get
            Set(ByVal value As Global.System.Drawing.Size)
                Me("FormSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property NoExitBox() As Boolean
            Get
                Return CType(Me("NoExitBox"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("NoExitBox") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ProxyAddress() As String
            Get
                Return CType(Me("ProxyAddress"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyAddress") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ProxyPassword() As String
            Get
                Return CType(Me("ProxyPassword"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyPassword") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ProxyPort() As String
            Get
                Return CType(Me("ProxyPort"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyPort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ProxyRequiresLogin() As Boolean
            Get
                Return CType(Me("ProxyRequiresLogin"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ProxyRequiresLogin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ProxyUsername() As String
            Get
                Return CType(Me("ProxyUsername"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyUsername") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property RemoveDownErr() As Boolean
            Get
                Return CType(Me("RemoveDownErr"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("RemoveDownErr") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property SaveHistoryBin() As Boolean
            Get
                Return CType(Me("SaveHistoryBin"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SaveHistoryBin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property SaveHistoryText() As Boolean
            Get
                Return CType(Me("SaveHistoryText"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SaveHistoryText") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SavePath() As String
            Get
                Return CType(Me("SavePath"), String)
            End Get
            Set(ByVal value As String)
                Me("SavePath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property UpdateRealTime() As Integer
            Get
                Return CType(Me("UpdateRealTime"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("UpdateRealTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property UpdateRequired() As Boolean
            Get
                Return CType(Me("UpdateRequired"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("UpdateRequired") = value
            End Set
        End Property
    End Class

    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
