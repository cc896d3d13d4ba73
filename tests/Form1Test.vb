''' <summary>
''' Checks that starting the application adds exactly one table1 row whose id, name and message are
''' "001", "mage" and "hello". Rows counts such rows by opening db.mdb through the SQLite provider,
''' binding the three values to the positional placeholders in order. The test records that count,
''' starts the executable under mono, and polls every half second for up to sixty seconds until the
''' count changes. It then kills the program and expects the count to be one higher.
''' </summary>
Public Class Form1Test

    Private Shared Function Rows() As Long
        Using Conn = DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection(), Cmd = Conn.CreateCommand()
            Conn.ConnectionString = "Data Source=db.mdb"
            Conn.Open()
            Cmd.CommandText = "select count(*) from table1 where id = ? and name = ? and message = ?"
            For Each Value In {"001", "mage", "hello"}
                Dim Param = Cmd.CreateParameter()
                Param.Value = Value
                Cmd.Parameters.Add(Param)
            Next
            Return Cmd.ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub LoadInsertsTheRow()
        Dim Before = Rows()
        Dim Program = Process.Start("mono", "WindowsApplication11.exe")
        Dim Until = Now.AddSeconds(60)
        Do While Rows() = Before AndAlso Now < Until
            Threading.Thread.Sleep(500)
        Loop
        Program.Kill()
        Assert.Equal(Before + 1, Rows())
    End Sub

End Class
