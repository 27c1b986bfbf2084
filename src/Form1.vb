' Main window built on the StrataFrame standard form, whose menu lets the user pick a database
' connection or close the window.
Imports MicroFour.StrataFrame
Imports MicroFour.StrataFrame.Business

Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.UI.Windows.Forms.Controls

Public Class Form1
    Inherits StandardForm

    Private Sub DatabaseConnectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatabaseConnectionToolStripMenuItem.Click
        ' SetConnections runs only when ShowAvailableConnectionStrings returns True, so a False
        ' result leaves the connections in use unchanged.
        If MicroFour.StrataFrame.Data.ConnectionManager.ShowAvailableConnectionStrings Then
            MicroFour.StrataFrame.Data.ConnectionManager.SetConnections()
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Closing the main form ends the program, as the gateway is not shown again.
        Me.Close()
    End Sub
End Class
