Namespace My
    
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
        Private Shared addedHandler As Boolean
        
        Private Shared addedHandlerLockObject As New Object
        
        ' Saves the settings when the application shuts down, as MyApplication's SaveMySettingsOnExit asks.
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
        
        ' Mono's settings provider writes a value that still comes from its default as an empty
        ' one, so each value is set to itself before a save.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each Value As Global.System.Configuration.SettingsPropertyValue In Me.PropertyValues
                Value.PropertyValue = Value.PropertyValue
            Next
        End Sub
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property WxNinjaX() As Integer
            Get
                Return CType(Me("WxNinjaX"),Integer)
            End Get
            Set
                Me("WxNinjaX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property WxNinjaY() As Integer
            Get
                Return CType(Me("WxNinjaY"),Integer)
            End Get
            Set
                Me("WxNinjaY") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1046")>  _
        Public Property WxNinjaW() As Integer
            Get
                Return CType(Me("WxNinjaW"),Integer)
            End Get
            Set
                Me("WxNinjaW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("754")>  _
        Public Property WxNinjaH() As Integer
            Get
                Return CType(Me("WxNinjaH"),Integer)
            End Get
            Set
                Me("WxNinjaH") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1046")>  _
        Public Property ForecastX() As Integer
            Get
                Return CType(Me("ForecastX"),Integer)
            End Get
            Set
                Me("ForecastX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("189")>  _
        Public Property ForecastY() As Integer
            Get
                Return CType(Me("ForecastY"),Integer)
            End Get
            Set
                Me("ForecastY") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1040")>  _
        Public Property ForecastW() As Integer
            Get
                Return CType(Me("ForecastW"),Integer)
            End Get
            Set
                Me("ForecastW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("696")>  _
        Public Property ForecastH() As Integer
            Get
                Return CType(Me("ForecastH"),Integer)
            End Get
            Set
                Me("ForecastH") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1046")>  _
        Public Property SunAndMoonX() As Integer
            Get
                Return CType(Me("SunAndMoonX"),Integer)
            End Get
            Set
                Me("SunAndMoonX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SunAndMoonY() As Integer
            Get
                Return CType(Me("SunAndMoonY"),Integer)
            End Get
            Set
                Me("SunAndMoonY") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("272")>  _
        Public Property SunAndMoonW() As Integer
            Get
                Return CType(Me("SunAndMoonW"),Integer)
            End Get
            Set
                Me("SunAndMoonW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("189")>  _
        Public Property SunAndMoonH() As Integer
            Get
                Return CType(Me("SunAndMoonH"),Integer)
            End Get
            Set
                Me("SunAndMoonH") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ForecastVisible() As Boolean
            Get
                Return CType(Me("ForecastVisible"),Boolean)
            End Get
            Set
                Me("ForecastVisible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SunAndMoonVisible() As Boolean
            Get
                Return CType(Me("SunAndMoonVisible"),Boolean)
            End Get
            Set
                Me("SunAndMoonVisible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Visible")>  _
        Public Property Satellite() As String
            Get
                Return CType(Me("Satellite"),String)
            End Get
            Set
                Me("Satellite") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Albrightsville")>  _
        Public Property MyCity() As String
            Get
                Return CType(Me("MyCity"),String)
            End Get
            Set
                Me("MyCity") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("pa")>  _
        Public Property MyState() As String
            Get
                Return CType(Me("MyState"),String)
            End Get
            Set
                Me("MyState") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("18210")>  _
        Public Property MyZipCode() As String
            Get
                Return CType(Me("MyZipCode"),String)
            End Get
            Set
                Me("MyZipCode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("NE")>  _
        Public Property SatRegion() As String
            Get
                Return CType(Me("SatRegion"),String)
            End Get
            Set
                Me("SatRegion") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("AtrChltPA")>  _
        Public Property SkyClk() As String
            Get
                Return CType(Me("SkyClk"),String)
            End Get
            Set
                Me("SkyClk") = value
            End Set
        End Property
    End Class
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module MySettingsProperty
        
        Friend ReadOnly Property Settings() As Global.WxNinja.My.MySettings
            Get
                Return Global.WxNinja.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
