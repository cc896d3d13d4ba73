Imports System.Data.OleDb

Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Connection As OleDbConnection
        ' db.mdb must sit beside the executable, or Open throws.
        Connection = New OleDbConnection("provider=microsoft.jet.oledb.4.0;data source=" + Application.StartupPath + "\db.mdb")
        Connection.Open()

        Dim Command As OleDbCommand
        Dim sql
        ' Values are positional, so table1 needs exactly three columns in this order.
        sql = "insert into table1 values('001','mage','hello')"
        Command = New OleDbCommand(sql, Connection)
        Try
            Command.ExecuteNonQuery()
        Finally
            Connection.Close()
        End Try
    End Sub

End Class
