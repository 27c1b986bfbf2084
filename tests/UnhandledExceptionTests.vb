Imports MicroFour.StrataFrame.Application

Public Class UnhandledExceptionTests
    ''' <summary>OK in File > Database Connection... when the connection store's file can't be written.</summary>
    Private Shared ReadOnly SaveFails As (String, Action(Of Form))() = {Choose("Database &Connection..."), ("ErrorSample Connection", Sub(f)
        ' Replacing the store file with a directory makes the write in Save throw inside the OK
        ' click. The dialog then hands that exception to the unhandled exception handling.
        Dim store = IO.Path.Combine(Environment.GetEnvironmentVariable("XDG_CONFIG_HOME"), "ErrorSample", "Connections.txt")
        IO.File.Delete(store)
        IO.Directory.CreateDirectory(store)
        ' BeginInvoke lets this step return before the modal error box opens.
        f.BeginInvoke(New Action(Sub() Fill(f, "OK")))
    End Sub)}

    <Fact>
    Sub ExceptionGoesThroughAppMainsHandlerIsShownAndTheProgramGoesOn()
        Dim raised As Exception = Nothing
        Dim handler As StrataFrameApplication.UnhandledExceptionFoundEventHandler = Sub(e) raised = e.Exception
        AddHandler StrataFrameApplication.UnhandledExceptionFound, handler
        NewUser()
        Try
            ' After the default error box, the connection dialog is still open because the click
            ' returned early. Cancel closes it, and Form1 carries on.
            Run({Connection, Login("Administrator", "admin")}.Concat(SaveFails).Concat({("Unhandled Exception", Sub(f) Fill(f, "OK")), _
                ("ErrorSample Connection", Sub(f) Fill(f, "Cancel")), ("Form1", Sub(f) f.Close())}).ToArray())
        Finally
            RemoveHandler StrataFrameApplication.UnhandledExceptionFound, handler
        End Try
        Assert.IsType(Of UnauthorizedAccessException)(raised)
    End Sub

    <Fact>
    Sub HandledShowsNoFormAndExitApplicationClosesTheProgram()
        Dim handler As StrataFrameApplication.UnhandledExceptionFoundEventHandler = Sub(e)
            e.Handled = True
            ' Handled suppresses the error box. ExitApplication makes CloseForms close the
            ' remaining forms on idle, so no further steps are needed.
            e.ExitApplication = True
        End Sub
        AddHandler StrataFrameApplication.UnhandledExceptionFound, handler
        NewUser()
        Try
            Run({Connection, Login("Administrator", "admin")}.Concat(SaveFails).ToArray())
        Finally
            ' The events are Shared, so a handler left attached would affect later tests.
            RemoveHandler StrataFrameApplication.UnhandledExceptionFound, handler
        End Try
    End Sub
End Class
