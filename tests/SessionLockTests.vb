Public Class SessionLockTests
    <Fact>
    Sub F11LocksUntilTheLoggedOnAccountsPasswordIsGiven()
        NewUser()
        Run(Connection, Login("Administrator", "admin"), ("Form1", Sub(f)
            ' F11's key-down, handed to the message filters as the message loop does (Mono's SendKeys passes them by).
            Const WM_KEYDOWN = &H100
            f.BeginInvoke(New Action(Sub() Application.FilterMessage(System.Windows.Forms.Message.Create(f.Handle, WM_KEYDOWN, New IntPtr(Keys.F11), IntPtr.Zero))))
        End Sub), ("Session Locked", Sub(f)
            Assert.Equal("Administrator", All(f).OfType(Of TextBox).First().Text)
            Fill(f, "OK", Nothing, "wrong")
            Assert.Equal(DialogResult.None, f.DialogResult)
            Fill(f, "OK", Nothing, "admin")
        End Sub), ("Form1", Sub(f) f.Close()))
    End Sub
End Class
