' Stand-in for the Access OLE DB provider: hands the work to Mono.Data.Sqlite (SQLite ignores the Provider key).
Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Unlike the real OleDbConnection, this class does not implement IDisposable, so it cannot be
    ''' used in a Using block, and Close is its only way to release the SQLite connection.
    ''' </summary>
    Public Class OleDbConnection
        Friend c As Mono.Data.Sqlite.SqliteConnection
        Public Sub New(ByVal s As String)
            c = New Mono.Data.Sqlite.SqliteConnection(s)
        End Sub
        Public Sub Open()
            c.Open()
        End Sub
        Public Sub Close()
            c.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private m As Mono.Data.Sqlite.SqliteCommand
        Public Sub New(ByVal sql As String, ByVal conn As OleDbConnection)
            m = New Mono.Data.Sqlite.SqliteCommand(sql, conn.c)
        End Sub
        Public Function ExecuteReader(ByVal b As CommandBehavior) As OleDbDataReader
            Return New OleDbDataReader(m.ExecuteReader(b))
        End Function
        Public Function ExecuteScalar() As Object
            Return m.ExecuteScalar()
        End Function
        Public Function ExecuteNonQuery() As Integer
            Return m.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbDataReader
        Private r As Mono.Data.Sqlite.SqliteDataReader
        Friend Sub New(ByVal x As Mono.Data.Sqlite.SqliteDataReader)
            r = x
        End Sub
        Public Function Read() As Boolean
            Return r.Read()
        End Function
        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return r(i)
            End Get
        End Property
        Public Sub Close()
            r.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Friend a As Mono.Data.Sqlite.SqliteDataAdapter
        Public Sub New(ByVal sql As String, ByVal s As String)
            a = New Mono.Data.Sqlite.SqliteDataAdapter(sql, s)
        End Sub
        Public Function Fill(ByVal t As DataTable) As Integer
            Return a.Fill(t)
        End Function
        Public Function Update(ByVal t As DataTable) As Integer
            Return a.Update(t)
        End Function
    End Class

    Public Class OleDbCommandBuilder
        Public Sub New(ByVal d As OleDbDataAdapter)
            Dim b As New Mono.Data.Sqlite.SqliteCommandBuilder(d.a)
        End Sub
    End Class

End Namespace
