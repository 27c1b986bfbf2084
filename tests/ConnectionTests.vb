Imports MicroFour.StrataFrame.Data

''' <summary>
''' The saved string is read back on a later start, but not by the same process. Clearing
''' Connections and running again checks that the value comes from the stored file rather than from
''' memory.
''' </summary>
Public Class ConnectionTests
    <Fact>
    Sub StringSavedWithOkIsSetAndReadOnTheNextStart()
        NewUser()
        Run(Connection, Login("Administrator", "admin"), Choose("Database &Connection..."), ("ErrorSample Connection", Sub(f)
            ' Nothing is stored yet, so the box offers "Initial Catalog=" plus the item's
            ' database. OK saves db2 and sets it as the connection.
            Assert.Equal("Initial Catalog=MyDatabase", All(f).OfType(Of TextBox).Single().Text)
            Fill(f, "OK", "Data Source=db2")
        End Sub), ("Form1", Sub(f)
            Assert.Equal("Data Source=db2", ConnectionManager.Connections("").ConnectionString)
            Choose("Database &Connection...").Item2(f)
        End Sub), ("ErrorSample Connection", Sub(f)
            ' "abc" fails SqlConnectionStringBuilder parsing, so Save returns the parser's
            ' message, stores nothing and the dialog stays open. Cancel then discards db3.
            Fill(f, "OK", "abc")
            Assert.NotEmpty(Message(f))
            Assert.Equal(DialogResult.None, f.DialogResult)
            Fill(f, "Cancel", "Data Source=db3")
        End Sub), ("Form1", Sub(f) f.Close()))

        ConnectionManager.Connections.Clear()
        ' The stored string is found, so no connection dialog precedes the login, and cancelling
        ' the login ends the run.
        Run(("Login", Sub(f) Fill(f, "Cancel")))
        Assert.Equal("Data Source=db2", ConnectionManager.Connections("").ConnectionString)
    End Sub
End Class
