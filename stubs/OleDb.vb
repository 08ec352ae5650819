' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono does not implement. It
' reads the same SQLite file as the DAO stand-in (stubs/DAO.vb) through Mono.Data.Sqlite. Its
' source is compiled into the program, so that its names win over System.Data's.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable
        Friend ReadOnly Conn As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim path As String = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
            Conn = New SqliteConnection("Data Source=" & path.Replace("\", "/") & ";FailIfMissing=True")
        End Sub

        Public Sub Open()
            Conn.Open()
        End Sub

        Public Sub Close()
            Conn.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Conn.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Command As SqliteCommand

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Command = New SqliteCommand(cmdText, connection.Conn)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly adapter As SqliteDataAdapter

        Public Sub New(ByVal selectCommand As OleDbCommand)
            adapter = New SqliteDataAdapter(selectCommand.Command)
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return adapter.Fill(dataTable)
        End Function
    End Class

End Namespace
