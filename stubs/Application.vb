' Stand-in for the application framework's start-up (see README.md): raises the start-up events
' in order, runs the main form and reports the exceptions that escape on the UI thread.
Imports System.Collections.Generic
Imports System.Threading

Namespace MicroFour.StrataFrame.Application

    Public Class StrataFrameApplication
        Public Shared Event SetDataSources()
        Public Shared Event InitializingApplication(ByVal e As InitializingApplicationEventArgs)
        Public Shared Event ShowGateway(ByVal e As ShowGatewayEventArgs)
        Public Shared Event ShowLoginAndInitializeForm(ByVal e As ShowLoginAndInitFormEventArgs)
        Public Shared Event UnhandledExceptionFound(ByVal e As UnhandledExceptionFoundEventArgs)

        Public Shared Sub RunApplication()
            System.Windows.Forms.Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf OnThreadException
            Try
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
            Finally
                RemoveHandler System.Windows.Forms.Application.ThreadException, AddressOf OnThreadException
                RemoveHandler System.Windows.Forms.Application.Idle, AddressOf CloseForms
            End Try
        End Sub

        Private Shared Sub OnThreadException(ByVal sender As Object, ByVal t As ThreadExceptionEventArgs)
            Dim e As New UnhandledExceptionFoundEventArgs(t.Exception)
            RaiseEvent UnhandledExceptionFound(e)
            Console.Error.WriteLine(t.Exception.ToString())
            If Not e.Handled Then
                MessageBox.Show(t.Exception.GetType().FullName & ": " & t.Exception.Message & vbCrLf & t.Exception.StackTrace, _
                    "Unhandled Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If e.ExitApplication Then AddHandler System.Windows.Forms.Application.Idle, AddressOf CloseForms
        End Sub

        ''' <summary>
        ''' Closes the topmost form each time a message loop is idle, which ends the program: Mono's Application.Exit,
        ''' called in a dialog's message loop, ends that loop alone and leaves the main one running with no form.
        ''' </summary>
        Private Shared Sub CloseForms(ByVal sender As Object, ByVal e As EventArgs)
            Dim forms = System.Windows.Forms.Application.OpenForms
            If forms.Count > 0 Then forms(forms.Count - 1).Close()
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
