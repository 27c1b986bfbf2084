Option Explicit On
Option Strict On

Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Security
Imports MicroFour.StrataFrame.Security.PermissionAction
Imports MicroFour.StrataFrame.Application


Public NotInheritable Class AppMain

    ''' <summary>
    ''' Windows Forms needs the UI thread in a single-threaded apartment; without this attribute,
    ''' clipboard and drag-and-drop calls fail.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        'set the visual style
        System.Windows.Forms.Application.EnableVisualStyles()

        'hook up event handler for the ShowGateway event
        AddHandler StrataFrameApplication.ShowGateway, AddressOf ShowGateway

        'hook up event handler for the InitializingApplication event
        AddHandler StrataFrameApplication.InitializingApplication, AddressOf InitApplication

        'hook up event handler for the SetDataSources event
        AddHandler StrataFrameApplication.SetDataSources, AddressOf SetDataSources

        'hook up event handler for the UnhandledException event
        AddHandler StrataFrameApplication.UnhandledExceptionFound, AddressOf UnhandledExceptionFound

        'hook up event handler for the ShowLoginAndInitMainForm event
        AddHandler StrataFrameApplication.ShowLoginAndInitializeForm, AddressOf ShowLoginAndInitMainForm

        'run the application
        StrataFrameApplication.RunApplication()
        End
    End Sub

    Private Shared Sub SetDataSources()
        'would be defined to connect to database and set to instances of DB connections
        ConnectionManager.ApplicationKey = "ErrorSample" 'key for authorization
        ConnectionManager.ApplicationDefaultTitle = _
            "ErrorSample Connection"
        ConnectionManager.ApplicationDefaultDescription = _
            "This application connection is used by ErrorSample"

        ConnectionManager.AddRequiredDataSourceItem("", _
         "SQL Connection", DataSourceTypeOptions.SqlServer, _
         "MyDatabase", "This connection is used by WindowsApplication1.")

        ' Runs after the required item is registered, so the connection setup includes that item.
        ConnectionManager.SetConnections()

        'in our example, the security data source key will be blank, so we will default to the business data source key.
        'if the security database is separated out from your database, set this key to the security key.
        SecurityBasics.SecurityDataSourceKey = ""
    End Sub

    'If ShowGatewayAfterMainFormClose is false after Login then do not display Gateway
    Private Shared Sub ShowGateway(ByVal e As MicroFour.StrataFrame.Application.ShowGatewayEventArgs)
        ' The gateway is not shown again after the main form closes.
        e.ShowGatewayAfterMainFormClose = False
    End Sub

    'If ShowMainForm is false after Login, application main form will not be displayed
    Private Shared Sub ShowLoginAndInitMainForm(ByVal e As MicroFour.StrataFrame.Application.ShowLoginAndInitFormEventArgs)
        ' If login fails or is cancelled, the result is False and the main form is not shown.
        e.ShowMainForm = Login.ShowLoginAndAuthUser(True)
    End Sub

    Private Shared Sub InitApplication(ByVal e As MicroFour.StrataFrame.Application.InitializingApplicationEventArgs)

        'Place your form on this list to be shown as the main form
        e.Forms.Add(GetType(Form1))

        'Establish your message key type and the active language.
        MicroFour.StrataFrame.UI.Localization.MessageKeyType = MicroFour.StrataFrame.Messaging.MessageKeyDataType.XML
        MicroFour.StrataFrame.UI.Localization.MessageLocaleID = MicroFour.StrataFrame.UI.Localization.GetActiveLanguage("ErrorSample")

        'load the security preferences and set the global variables from them.
        BusinessObjects.SFSPreferencesBO.RetrieveSecurityPreferences()

        'need to set the security keys before calling auth methods.  they are read from the app config,
        'so that each system sets its own.
        SecurityBasics.SetSecurityKeyAndVectorForUserAuthentication(System.Configuration.ConfigurationManager.AppSettings("SecurityKey"))

        'turn on long session listening to reset timer
        SessionLock.StartSessionMonitoring()

        'set the session lock key
        SessionLock.SessionLockKey = Keys.F11

        'set the admin user information so it is always known to the system
        SecurityBasics.AdministratorUserName = "Administrator"
        SecurityBasics.AdministratorPassword = System.Configuration.ConfigurationManager.AppSettings("AdministratorPassword")
        ' Keep this key different from the security maintenance user's key below so the two
        ' built-in accounts stay distinct.
        SecurityBasics.AdministratorUserPk = -1 'initialize with a non-zero value

        'set the Security User info so it is always known to the system
        SecurityBasics.SecurityMaintenanceUserName = "SecurityUser"
        SecurityBasics.SecurityMaintenancePassword = System.Configuration.ConfigurationManager.AppSettings("SecurityMaintenancePassword")
        ' Keep this key different from the administrator's key above.
        SecurityBasics.SecurityMaintenanceUserPk = -2 'initialize with a non-zero value

        'Set the application wide default permisions
        SecurityBasics.DefaultPermissionInfo = New PermissionInfo(PermissionAction.Deny, "Access Denied.", DeniedActions.ExitApplication)
        ' These two settings repeat the action and message given in DefaultPermissionInfo, so
        ' change all three together.
        SecurityBasics.DefaultPermissionAction = PermissionAction.Deny
        SecurityBasics.DefaultBlockedMsg = "Access Denied."
        ' Each character matching the regex below is shown as this character when a value is
        ' blocked.
        SecurityBasics.BlockedReplacementCharacter = "*"c
        ' The regex matches only letters, digits and '@'. In "a.b 1", the characters a, b and 1
        ' match, while '.' and the space do not.
        SecurityBasics.BlockedReplacementRegex = "[A-Za-z0-9@]"

        'by default windows authentication is false.
        SecurityBasics.AllowWindowsAuth = False

    End Sub

    'You can also trap unhandled error and based on your business rules display a meaningful error message to your users.
    Private Shared Sub UnhandledExceptionFound(ByVal e As MicroFour.StrataFrame.Application.UnhandledExceptionFoundEventArgs)

        'Here you would set e.Handled = True if you want the exception reported, but not show the unhandled exception form.
        'Set e.ExitApplication to determine if you want the application to close gracefully or not.
    End Sub

End Class
