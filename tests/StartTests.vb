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
            Assert.Equal(DialogResult.None, f.DialogResult)
            Fill(f, "Cancel")
        End Sub))
    End Sub

    <Fact>
    Sub FileExitEndsTheProgram()
        NewUser()
        Run(Connection, Login("Administrator", "admin"), Choose("E&xit"))
    End Sub
End Class
