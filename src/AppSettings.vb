''' <summary>
''' The program's settings, in the manner of My.Settings. User-scope values are saved per user by
''' Save(); application-scope values come from App.exe.config or the defaults below.
''' </summary>
Partial Friend NotInheritable Class AppSettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    ''' <summary>
    ''' Synchronized wraps the single instance so that its members are locked against concurrent
    ''' use. AppInfo hands out that same wrapper, so a value set anywhere is seen everywhere in the
    ''' process until Reload discards unsaved changes.
    ''' </summary>
    Private Shared defaultInstance As AppSettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New AppSettings()), AppSettings)

    Public Shared ReadOnly Property AppInfo() As AppSettings
        Get
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("False")>
    Public Property OpenSavedImage() As Boolean
        Get
            ' The key must equal the property name, because ApplicationSettingsBase looks the
            ' setting up by that string; CType unboxes the stored Boolean.
            Return CType(Me("OpenSavedImage"), Boolean)
        End Get
        Set(value As Boolean)
            Me("OpenSavedImage") = value
        End Set
    End Property

    ''' <summary>
    ''' Has no default, so it stays Nothing until the first save.
    ''' </summary>
    <Global.System.Configuration.UserScopedSettingAttribute()>
    Public Property Save_LocationHistory() As Global.System.Collections.Specialized.StringCollection
        Get
            ' Returns Nothing, not an empty collection, until something is assigned, so readers
            ' must test for Nothing. The tests assign Nothing to bring back the main window's
            ' default folder list.
            Return CType(Me("Save_LocationHistory"), Global.System.Collections.Specialized.StringCollection)
        End Get
        Set(value As Global.System.Collections.Specialized.StringCollection)
            Me("Save_LocationHistory") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("")>
    Public Property Save_LocationCurrent() As String
        Get
            ' The tests reset it to this empty default together with a Nothing history, so the
            ' main window starts from its default folders.
            Return CType(Me("Save_LocationCurrent"), String)
        End Get
        Set(value As String)
            Me("Save_LocationCurrent") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("PNG (.png)")>
    Public Property Output_Format() As String
        Get
            ' The default must match the text of an entry in the main window's format list; on a
            ' first run that box shows "PNG (.png)".
            Return CType(Me("Output_Format"), String)
        End Get
        Set(value As String)
            Me("Output_Format") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("False")>
    Public Property SendReport() As Boolean
        Get
            ' When True, closing the main window posts the debug report to URL_Report.
            Return CType(Me("SendReport"), Boolean)
        End Get
        Set(value As Boolean)
            Me("SendReport") = value
        End Set
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("https://example.com/buy")>
    Public ReadOnly Property URL_Buy_App() As String
        Get
            ' Application-scoped, so it has no setter and Save never writes it; its value comes
            ' only from the config file or the default.
            Return CType(Me("URL_Buy_App"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("HKEY_CURRENT_USER\Software\ScreenCapture")>
    Public ReadOnly Property RegistryPath() As String
        Get
            ' A full key name that starts with its hive, the form that
            ' My.Computer.Registry.GetValue and SetValue expect. The activation code and the
            ' language are stored as values under it.
            Return CType(Me("RegistryPath"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("Screen Capture")>
    Public ReadOnly Property App_Activated_Title() As String
        Get
            Return CType(Me("App_Activated_Title"), String)
        End Get
    End Property

    ''' <summary>
    ''' Where AppState posts activation codes. The stand-in in stubs/ listens here.
    ''' </summary>
    <Global.System.Configuration.ApplicationScopedSettingAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:47310/licence")>
    Public ReadOnly Property URL_Licence() As String
        Get
            ' The indexer can still replace the value in memory, as a test does to point at a port
            ' with no listener; Reload restores it.
            Return CType(Me("URL_Licence"), String)
        End Get
    End Property

    ''' <summary>
    ''' Where Dialogs.SendDebugReport posts the debug report.
    ''' </summary>
    <Global.System.Configuration.ApplicationScopedSettingAttribute(),
     Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:47310/report")>
    Public ReadOnly Property URL_Report() As String
        Get
            Return CType(Me("URL_Report"), String)
        End Get
    End Property
End Class
