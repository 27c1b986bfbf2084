' Stand-in for the application framework's security (see README.md): the built-in accounts, the
' login form and the session lock. A sign-in service is not rebuilt: there is no user database.
Namespace MicroFour.StrataFrame.Security

    Public Enum PermissionAction
        Deny
    End Enum

    Public Enum DeniedActions
        ExitApplication
    End Enum

    Public Class PermissionInfo
        Public ReadOnly Property Action As PermissionAction
        Public ReadOnly Property Message As String
        Public ReadOnly Property DeniedAction As DeniedActions

        Public Sub New(ByVal action As PermissionAction, ByVal message As String, ByVal deniedAction As DeniedActions)
            Me.Action = action
            Me.Message = message
            Me.DeniedAction = deniedAction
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

        ''' <summary>Shows the login form until a built-in account logs on (True) or, where allowCancel, Cancel is pressed (False).</summary>
        Public Shared Function ShowLoginAndAuthUser(ByVal allowCancel As Boolean) As Boolean
            Dim user As New TextBox With {.Width = 200}
            Dim password As New TextBox With {.Width = 200, .UseSystemPasswordChar = True}
            Return MicroFour.StrataFrame.UI.Dialog.Show("Login", Function() If(Authenticate(user.Text, password.Text), Nothing, "Wrong user name or password."), _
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
        Public Shared Property SessionLockKey As Keys

        Public Shared Sub StartSessionMonitoring()
        End Sub
    End Class

End Namespace

Namespace MicroFour.StrataFrame.Security.BusinessObjects
    Public Class SFSPreferencesBO
        Public Shared Sub RetrieveSecurityPreferences()
        End Sub
    End Class
End Namespace
