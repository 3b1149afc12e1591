Imports System.Configuration
Imports System.Data.Common

Namespace Cylaza.Mediware.CAS.Domain

    ' Reaches the database of the connection string "App" (web.config) through the ADO.NET provider that it names.
    ' Values go in as the parameters @p0, @p1, ... in their order.
    Friend Class Database

        ''' <summary>
        ''' Resolved once, when the class is first used, from the provider name of the "App"
        ''' connection string; a missing entry fails that first use.
        ''' </summary>
        Private Shared ReadOnly Factory As DbProviderFactory = DbProviderFactories.GetFactory(ConfigurationManager.ConnectionStrings("App").ProviderName)

        ''' <summary>
        ''' The caller owns the open connection and must dispose it, as GetTable and
        ''' UpdateRequestDetails do with Using.
        ''' </summary>
        Friend Shared Function Open() As DbConnection
            Dim connection As DbConnection = Factory.CreateConnection()
            connection.ConnectionString = ConfigurationManager.ConnectionStrings("App").ConnectionString
            connection.Open()
            Return connection
        End Function

        ''' <summary>
        ''' Each call opens and closes its own connection; the number of values sets the number of
        ''' parameters.
        ''' </summary>
        Friend Shared Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable
            Using connection As DbConnection = Open(), command As DbCommand = CreateCommand(connection, sql, values)
                Dim adapter As DbDataAdapter = Factory.CreateDataAdapter()
                adapter.SelectCommand = command
                ' The connection is already open, so Fill leaves it open and the Using block
                ' closes it.
                adapter.Fill(table)
            End Using
            Return table
        End Function

        ''' <summary>
        ''' The transaction's connection must be open; its transaction is assigned to the command
        ''' because ADO.NET providers reject commands that lack the connection's pending
        ''' transaction.
        ''' </summary>
        Friend Shared Sub Execute(ByVal transaction As DbTransaction, ByVal sql As String, ByVal ParamArray values() As Object)
            Using command As DbCommand = CreateCommand(transaction.Connection, sql, values)
                command.Transaction = transaction
                command.ExecuteNonQuery()
            End Using
        End Sub

        Private Shared Function CreateCommand(ByVal connection As DbConnection, ByVal sql As String, ByVal values() As Object) As DbCommand
            Dim command As DbCommand = connection.CreateCommand()
            command.CommandText = sql
            ' Parameter names follow the value positions: three values give @p0, @p1 and @p2, and
            ' the SQL may use one name twice, as @p2 is used in InvestigationBLL.
            For i As Integer = 0 To values.Length - 1
                Dim parameter As DbParameter = command.CreateParameter()
                parameter.ParameterName = "@p" & i
                ' A Nothing value is sent as DBNull, so it writes or compares as SQL NULL.
                parameter.Value = If(values(i), DBNull.Value)
                command.Parameters.Add(parameter)
            Next
            Return command
        End Function
    End Class

End Namespace
