' Stand-in for the application framework's security (see README.md): the built-in accounts, the
' login form and the session lock, whose timeout is read from appSettings. A sign-in service is
' not rebuilt: there is no user database.
Namespace MicroFour.StrataFrame.Security

    Public Enum PermissionAction
        Deny
    End Enum

    Public Enum DeniedActions
        ExitApplication
    End Enum

    Public Class PermissionInfo
        ''' <summary>No control of the program asks for a permission, so nothing reads these values.</summary>
        Public Sub New(ByVal action As PermissionAction, ByVal message As String, ByVal deniedAction As DeniedActions)
        End Sub
    End Class

    Public Class SecurityBasics
        Public Shared Property SecurityDataSourceKey As String
        Public Shared Property AdministratorUserName As String
        Public Shared Property AdministratorPassword As String
        Public Shared Property AdministratorUserPk As Integer
        Public Shared Property SecurityMaintenanceUserName As String
        Public Shared Property SecurityMaintenancePassword As String
        Public Shared Property SecurityMaintenanceUserPk As Integer
        Public Shared Property DefaultPermissionInfo As PermissionInfo
        Public Shared Property DefaultPermissionAction As PermissionAction
        Public Shared Property DefaultBlockedMsg As String
        Public Shared Property BlockedReplacementCharacter As Char
        Public Shared Property BlockedReplacementRegex As String
        Public Shared Property AllowWindowsAuth As Boolean

        ''' <summary>The key would encrypt the stored users' passwords; this stand-in has no user database.</summary>
        Public Shared Sub SetSecurityKeyAndVectorForUserAuthentication(ByVal key As String)
        End Sub
    End Class

    Public Class Login
        ''' <summary>The Pk of the logged-on account; 0 before a login.</summary>
        Friend Shared UserPk As Integer

        Public Shared Function ShowLoginAndAuthUser(ByVal allowCancel As Boolean) As Boolean
            Return ShowLogin("Login", "", allowCancel)
        End Function

        ''' <summary>
        ''' Shows the login form (with userName fixed, where one is given) until a built-in account logs on
        ''' (True) or, where allowCancel, Cancel is pressed (False).
        ''' </summary>
        Friend Shared Function ShowLogin(ByVal title As String, ByVal userName As String, ByVal allowCancel As Boolean) As Boolean
            Dim user As New TextBox With {.Width = 200, .Text = userName, .ReadOnly = userName <> "", .TabStop = userName = ""}
            Dim password As New TextBox With {.Width = 200, .UseSystemPasswordChar = True}
            Return MicroFour.StrataFrame.UI.Dialog.Show(title, Function() If(Authenticate(user.Text, password.Text), Nothing, "Wrong user name or password."), _
                allowCancel, New Label With {.Text = "User name:"}, user, New Label With {.Text = "Password:"}, password)
        End Function

        Private Shared Function Authenticate(ByVal user As String, ByVal password As String) As Boolean
            If user = SecurityBasics.AdministratorUserName AndAlso password = SecurityBasics.AdministratorPassword Then
                UserPk = SecurityBasics.AdministratorUserPk
            ElseIf user = SecurityBasics.SecurityMaintenanceUserName AndAlso password = SecurityBasics.SecurityMaintenancePassword Then
                UserPk = SecurityBasics.SecurityMaintenanceUserPk
            Else
                Return False
            End If
            Return True
        End Function
    End Class

    Public Class SessionLock
        Implements IMessageFilter
        Public Shared Property SessionLockKey As Keys
        ''' <summary>Minutes without input before the session locks itself; 0: never. Set from the security preferences.</summary>
        Friend Shared TimeoutMinutes As Integer
        Private Shared WithEvents Idle As New Timer
        Private Shared Locked As Boolean

        ''' <summary>Watches the keyboard and mouse input to every window: input restarts the idle time, and SessionLockKey locks at once.</summary>
        Public Shared Sub StartSessionMonitoring()
            System.Windows.Forms.Application.AddMessageFilter(New SessionLock)
            RestartIdle()
        End Sub

        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Const WM_KEYDOWN = &H100, WM_KEYLAST = &H109, WM_MOUSEFIRST = &H200, WM_MOUSEWHEEL = &H20A
            If m.Msg = WM_KEYDOWN AndAlso CType(m.WParam.ToInt32(), Keys) = SessionLockKey Then
                LockSession()
                Return True
            End If
            If (m.Msg >= WM_KEYDOWN AndAlso m.Msg <= WM_KEYLAST) OrElse (m.Msg >= WM_MOUSEFIRST AndAlso m.Msg <= WM_MOUSEWHEEL) Then RestartIdle()
            Return False
        End Function

        Private Shared Sub RestartIdle()
            Idle.Stop()
            If TimeoutMinutes > 0 Then
                Idle.Interval = TimeoutMinutes * 60000
                Idle.Start()
            End If
        End Sub

        Private Shared Sub Idle_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Idle.Tick
            LockSession()
        End Sub

        ''' <summary>Once an account has logged on, shows the unlock form until that account's password is given.</summary>
        Private Shared Sub LockSession()
            If Locked OrElse Login.UserPk = 0 Then Return
            Locked = True
            Idle.Stop()
            Dim user = If(Login.UserPk = SecurityBasics.AdministratorUserPk, SecurityBasics.AdministratorUserName, SecurityBasics.SecurityMaintenanceUserName)
            Do Until Login.ShowLogin("Session Locked", user, False)
            Loop
            Locked = False
            RestartIdle()
        End Sub
    End Class

End Namespace

Namespace MicroFour.StrataFrame.Security.BusinessObjects
    Public Class SFSPreferencesBO
        ''' <summary>Reads the one preference the stand-ins use, the session lock's timeout in minutes, from appSettings.</summary>
        Public Shared Sub RetrieveSecurityPreferences()
            SessionLock.TimeoutMinutes = CInt(System.Configuration.ConfigurationManager.AppSettings("SessionLockTimeout"))
        End Sub
    End Class
End Namespace
