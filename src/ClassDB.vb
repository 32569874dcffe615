''' <summary>
''' Runs SQL text against an Access database file in the program's startup folder through OLE DB,
''' with each call opening its own connection. GetDataSet keeps the adapter and table it last filled
''' in shared fields, so upset writes changes back only for that most recent table and needs
''' GetDataSet to have run first.
''' </summary>
Public Class ClassDB
    Private Shared connstr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & IO.Path.Combine(Application.StartupPath, "seating.mdb")
    '最后一次GetDataSet的适配器和表，upset用
    Private Shared da As OleDb.OleDbDataAdapter
    Private Shared dt As DataTable

    Public Shared Function GetReader(ByVal sql As String) As OleDb.OleDbDataReader
        Dim conn As New OleDb.OleDbConnection(connstr)
        Dim cmd As New OleDb.OleDbCommand(sql, conn)
        conn.Open()
        ' The connection closes only when the caller closes the returned reader.
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Shared Function GetDataSet(ByVal sql As String) As DataTable
        da = New OleDb.OleDbDataAdapter(sql, connstr)
        dt = New DataTable
        da.Fill(dt)
        Return dt
    End Function

    Public Shared Function GetScalars(ByVal sql As String) As Integer
        Dim conn As New OleDb.OleDbConnection(connstr)
        Dim cmd As New OleDb.OleDbCommand(sql, conn)
        conn.Open()
        GetScalars = cmd.ExecuteScalar()
        conn.Close()
    End Function

    Public Shared Function ExecuteNonQuery(ByVal sql As String) As Integer
        Dim conn As New OleDb.OleDbConnection(connstr)
        Dim cmd As New OleDb.OleDbCommand(sql, conn)
        conn.Open()
        ExecuteNonQuery = cmd.ExecuteNonQuery()
        conn.Close()
    End Function

    Public Sub upset()
        ' The builder generates the insert, update and delete commands for da from its select
        ' query.
        Dim cb As New OleDb.OleDbCommandBuilder(da)
        da.Update(dt)
    End Sub
End Class
