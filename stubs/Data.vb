' Stand-in for the application framework's connection manager (see README.md).
Imports System.Collections.Generic

Namespace MicroFour.StrataFrame.Data

    Public Enum DataSourceTypeOptions
        SqlServer
    End Enum

    Public Class ConnectionManager
        Public Shared Property ApplicationKey As String
        Public Shared Property ApplicationDefaultTitle As String
        Public Shared Property ApplicationDefaultDescription As String
        ' Each required item: key, title, database, description.
        Private Shared ReadOnly Items As New List(Of String())

        Public Shared Sub AddRequiredDataSourceItem(ByVal key As String, ByVal title As String, ByVal type As DataSourceTypeOptions, ByVal database As String, ByVal description As String)
            Items.Add(New String() {key, title, database, description})
        End Sub

        Public Shared Sub SetConnections()
        End Sub

        Public Shared Function ShowAvailableConnectionStrings() As Boolean
            Return False
        End Function
    End Class

End Namespace
