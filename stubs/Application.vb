' Stand-in for the application framework's start-up (see README.md): raises the start-up events
' in order and runs the main form.
Imports System.Collections.Generic

Namespace MicroFour.StrataFrame.Application

    Public Class StrataFrameApplication
        Public Shared Event SetDataSources()
        Public Shared Event InitializingApplication(ByVal e As InitializingApplicationEventArgs)
        Public Shared Event ShowGateway(ByVal e As ShowGatewayEventArgs)
        Public Shared Event ShowLoginAndInitializeForm(ByVal e As ShowLoginAndInitFormEventArgs)
        Public Shared Event UnhandledExceptionFound(ByVal e As UnhandledExceptionFoundEventArgs)

        Public Shared Sub RunApplication()
            RaiseEvent SetDataSources()
            Dim init As New InitializingApplicationEventArgs
            RaiseEvent InitializingApplication(init)
            Dim gateway As New ShowGatewayEventArgs
            Do
                RaiseEvent ShowGateway(gateway)
                Dim login As New ShowLoginAndInitFormEventArgs
                RaiseEvent ShowLoginAndInitializeForm(login)
                If Not login.ShowMainForm Then Exit Do
                System.Windows.Forms.Application.Run(CType(Activator.CreateInstance(init.Forms(0)), Form))
            Loop While gateway.ShowGatewayAfterMainFormClose
        End Sub
    End Class

    Public Class InitializingApplicationEventArgs
        Inherits EventArgs
        ''' <summary>The form types; the first is shown as the main form.</summary>
        Public ReadOnly Property Forms As New List(Of Type)
    End Class

    Public Class ShowGatewayEventArgs
        Inherits EventArgs
        Public Property ShowGatewayAfterMainFormClose As Boolean
    End Class

    Public Class ShowLoginAndInitFormEventArgs
        Inherits EventArgs
        Public Property ShowMainForm As Boolean = True
    End Class

    Public Class UnhandledExceptionFoundEventArgs
        Inherits EventArgs
        Public ReadOnly Property Exception As Exception
        ''' <summary>True: the exception is reported, but the unhandled exception form is not shown.</summary>
        Public Property Handled As Boolean
        ''' <summary>True: the application closes after the exception.</summary>
        Public Property ExitApplication As Boolean

        Public Sub New(ByVal ex As Exception)
            Exception = ex
        End Sub
    End Class

End Namespace
