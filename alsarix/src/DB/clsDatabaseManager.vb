Imports Mono.Data.Sqlite

Namespace Global.com.alsarix.DB.clsDatabaseManager

    ''' <summary>
    ''' A database reached through one connection to its data source. Subclasses make the
    ''' connection; statements take their values as parameters.
    ''' </summary>
    Public MustInherit Class ClsDatabaseManager
        Protected dataSource As String
        Protected connection As IDbConnection

        Protected MustOverride Function createConnection() As IDbConnection

        Public Sub setDataSource(ByVal path As String)
            dataSource = path
        End Sub

        Public Sub Open()
            If IsNothing(connection) Then connection = createConnection()
            If connection.State <> ConnectionState.Open Then connection.Open()
        End Sub

        Public Sub Close()
            If Not IsNothing(connection) Then connection.Close()
        End Sub

        ''' <summary>
        ''' Runs a statement with its named parameters (Nothing for none); returns the rows it
        ''' changed.
        ''' </summary>
        Public Function deleteSQL(ByVal sql As String, ByVal parameters As IDictionary(Of String, Object)) As Integer
            Using cmd As IDbCommand = connection.CreateCommand()
                cmd.CommandText = sql
                If Not IsNothing(parameters) Then
                    For Each p As KeyValuePair(Of String, Object) In parameters
                        Dim param As IDbDataParameter = cmd.CreateParameter()
                        param.ParameterName = p.Key
                        param.Value = p.Value
                        cmd.Parameters.Add(param)
                    Next
                End If
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' Opens the connection when needed; closing the reader closes it again.
        ''' </summary>
        Public Function getDataReader(ByVal sql As String) As IDataReader
            Open()
            Dim cmd As IDbCommand = connection.CreateCommand()
            cmd.CommandText = sql
            Return cmd.ExecuteReader(CommandBehavior.CloseConnection)
        End Function
    End Class

    Public Class ClsSQLLiteDB
        Inherits ClsDatabaseManager

        Protected Overrides Function createConnection() As IDbConnection
            Return New SqliteConnection("Data Source=" & dataSource & ";Version=3;")
        End Function
    End Class

End Namespace
