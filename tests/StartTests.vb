''' <summary>
''' Each test starts the program with a new user's empty data folder, so the connection dialog
''' appears first. The tests then log on with a built-in account and end the run by closing Form1,
''' choosing File &gt; Exit or cancelling the login. One test runs in a separate domain whose app
''' config gives the accounts other passwords, and checks that those passwords log on.
''' </summary>
Public Class StartTests
    <Fact>
    Sub LoginOpensForm1AndClosingItEndsTheProgram()
        Dim main As Form = Nothing
        NewUser()
        Run(Connection, Login("Administrator", "admin"), ("Form1", Sub(f)
            main = f
            Assert.Equal({"&File", "&Windows", "&Help"}, f.MainMenuStrip.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
            f.Close()
        End Sub))
        Assert.IsType(Of ErrorSample.Form1)(main)
    End Sub

    <Fact>
    Sub LoginRefusesAWrongPasswordAndCancelEndsTheProgram()
        NewUser()
        Run(Connection, ("Login", Sub(f)
            Fill(f, "OK", "Administrator", "wrong")
            Assert.Equal("Wrong user name or password.", Message(f))
            ' The check returned a message, so OK left the dialog open.
            Assert.Equal(DialogResult.None, f.DialogResult)
            Fill(f, "Cancel")
        End Sub))
    End Sub

    <Fact>
    Sub TheBuiltInAccountsLogOnWithThePasswordsOfTheAppConfig()
        ' A deployment whose app config gives other passwords, in a domain of its own: Mono's RefreshSection reads no file again.
        Dim setup = AppDomain.CurrentDomain.SetupInformation, config = IO.File.ReadAllText(setup.ConfigurationFile)
        ' The copy replaces both password values, and the new domain's setup points at this file.
        setup.ConfigurationFile = IO.Path.GetTempFileName()
        IO.File.WriteAllText(setup.ConfigurationFile, config.Replace("value=""admin""", "value=""changed""").Replace("value=""mySecurityUserPass1""", "value=""changed too"""))
        Dim domain = AppDomain.CreateDomain("Other passwords", Nothing, setup)
        Try
            domain.DoCallBack(AddressOf LogOnWithTheChangedPasswords)
        Finally
            ' Unloading the domain before deleting the file keeps the temporary config from
            ' outliving the test.
            AppDomain.Unload(domain)
            IO.File.Delete(setup.ConfigurationFile)
        End Try
    End Sub

    Shared Sub LogOnWithTheChangedPasswords()
        For Each account In {Login("Administrator", "changed"), Login("SecurityUser", "changed too")}
            NewUser()
            ' Each account starts from its own fresh folder, so the connection step comes first
            ' every time.
            Run(Connection, account, ("Form1", Sub(f) f.Close()))
        Next
    End Sub

    <Fact>
    Sub FileExitEndsTheProgram()
        NewUser()
        Run(Connection, Login("Administrator", "admin"), Choose("E&xit"))
    End Sub
End Class
