' Stand-in for the Jet OLE DB provider (not to be had here; Mono's System.Data.OleDb throws "OleDb
' is not implemented"): OleDbConnection, OleDbCommand and OleDbDataAdapter read the database file
' that the connection string names through SQLite (Mono.Data.Sqlite). They are declared in the
' program's root namespace, so that VB's name lookup finds them before the types of
' "Imports System.Data.OleDb" and J_view and K_view stay as they are.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace KokuA43System

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Connection As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim path As String = Regex.Match(connectionString, "Data Source=([^;]+)", RegexOptions.IgnoreCase).Groups(1).Value
            Connection = New SqliteConnection("Data Source=" & path.Replace("\", "/"))
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Connection.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Command As SqliteCommand

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Command = New SqliteCommand(cmdText, connection.Connection)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly selectCommand As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.selectCommand = selectCommand
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using adapter As New SqliteDataAdapter(selectCommand.Command)
                Return adapter.Fill(dataTable)
            End Using
        End Function
    End Class

End Namespace
