' Stand-in for the Windows-only Jet OLE DB provider: it hands the SQL on to SQLite.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend Connection As Common.DbConnection

        Public Sub New(ByVal connectionString As String)
            Dim Builder As New Common.DbConnectionStringBuilder
            Builder.ConnectionString = connectionString
            Builder("data source") = Builder("data source").Replace("\", "/")
            Builder("FailIfMissing") = True
            Connection = Common.DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection()
            Connection.ConnectionString = Builder.ConnectionString
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private Command As Common.DbCommand

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Command = connection.Connection.CreateCommand()
            Command.CommandText = sql
        End Sub

        Public Function ExecuteNonQuery() As Integer
            ' Unlike the real OleDbCommand, which can be executed again, this stub disposes its
            ' command after the first ExecuteNonQuery call.
            Using Command
                Return Command.ExecuteNonQuery()
            End Using
        End Function
    End Class

End Namespace
