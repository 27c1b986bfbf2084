' Stand-in for the application framework's connection manager (see README.md): keeps the connection
' strings per application key in a plain file in the user's application data folder.
Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.IO

Namespace MicroFour.StrataFrame.Data

    Public Enum DataSourceTypeOptions
        SqlServer
    End Enum

    Public Class ConnectionManager
        Public Shared Property ApplicationKey As String
        Public Shared Property ApplicationDefaultTitle As String
        Public Shared Property ApplicationDefaultDescription As String
        ''' <summary>The connection that SetConnections set for each required item, by the item's key.</summary>
        Public Shared ReadOnly Connections As New Dictionary(Of String, SqlConnection)
        ' Each required item: key, title, database, description.
        Private Shared ReadOnly Items As New List(Of String())

        Public Shared Sub AddRequiredDataSourceItem(ByVal key As String, ByVal title As String, ByVal type As DataSourceTypeOptions, ByVal database As String, ByVal description As String)
            Items.RemoveAll(Function(i) i(0) = key)
            Items.Add(New String() {key, title, database, description})
        End Sub

        ''' <summary>Sets each required item's connection from its stored string; asks for the strings first where one isn't stored yet.</summary>
        Public Shared Sub SetConnections()
            Dim strings = Stored()
            If Items.Exists(Function(i) Not strings.ContainsKey(i(0))) AndAlso ShowAvailableConnectionStrings() Then strings = Stored()
            For Each item In Items
                If strings.ContainsKey(item(0)) Then Connections(item(0)) = New SqlConnection(strings(item(0)))
            Next
        End Sub

        ''' <summary>Lets the user edit each required item's connection string; True when they were saved.</summary>
        Public Shared Function ShowAvailableConnectionStrings() As Boolean
            Dim strings = Stored()
            Dim controls As New List(Of Control) From {New Label With {.Text = ApplicationDefaultDescription, .AutoSize = True}}
            Dim boxes As New List(Of TextBox)
            For Each item In Items
                controls.Add(New Label With {.Text = item(1) & ": " & item(3) & " (" & item(2) & ")", .AutoSize = True})
                boxes.Add(New TextBox With {.Width = 400, .Text = If(strings.ContainsKey(item(0)), strings(item(0)), "Initial Catalog=" & item(2))})
                controls.Add(boxes.Last())
            Next
            Return MicroFour.StrataFrame.UI.Dialog.Show(ApplicationDefaultTitle, Function() Save(boxes.Select(Function(b) b.Text).ToList()), True, controls.ToArray())
        End Function

        ''' <summary>Saves the strings of the required items in order; returns the parser's message for a malformed one, and saves nothing then.</summary>
        Private Shared Function Save(ByVal strings As List(Of String)) As String
            Try
                For Each s In strings
                    Dim parsed As New SqlConnectionStringBuilder(s)
                Next
            Catch ex As ArgumentException
                Return ex.Message
            End Try
            Directory.CreateDirectory(Path.GetDirectoryName(StoreFile()))
            File.WriteAllLines(StoreFile(), Items.Select(Function(item, n) item(0) & vbTab & strings(n)))
            Return Nothing
        End Function

        ''' <summary>The stored connection strings, by item key.</summary>
        Private Shared Function Stored() As Dictionary(Of String, String)
            Dim strings As New Dictionary(Of String, String)
            If File.Exists(StoreFile()) Then
                For Each line In File.ReadAllLines(StoreFile())
                    strings(line.Split(ControlChars.Tab)(0)) = line.Substring(line.IndexOf(ControlChars.Tab) + 1)
                Next
            End If
            Return strings
        End Function

        Private Shared Function StoreFile() As String
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), ApplicationKey, "Connections.txt")
        End Function
    End Class

End Namespace
