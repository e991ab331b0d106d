' Stand-in for the Access (ACE OLE DB) provider, which neither Mono nor Linux has. It keeps the
' members the results screens call and hands the work on to SQLite (Mono.Data.Sqlite): the file
' that Data Source names is opened as an SQLite database, the SQL runs as it is given, and the
' parameters bind to its ? markers by position, as OLE DB binds them, whatever their names.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Sub Open()
            Sqlite = OpenSqlite()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        ' A backslash in Data Source is read as a path separator; a missing file is an error, as in OLE DB.
        Friend Function OpenSqlite() As SqliteConnection
            Dim parts As New DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Dim path As String = CStr(parts("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            Dim c As New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = path, .FailIfMissing = True}.ConnectionString)
            c.Open()
            Return c
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly selectText As String
        Private ReadOnly connection As OleDbConnection

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            selectText = selectCommandText
            connection = selectConnection
        End Sub

        ' Like OLE DB's, Fill opens the connection for itself and closes it again.
        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Using c = connection.OpenSqlite(), adapter As New SqliteDataAdapter(selectText, c), command = adapter.SelectCommand
                Return adapter.Fill(dataSet, srcTable)
            End Using
        End Function
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Using cmd As New SqliteCommand(CommandText, Connection.Sqlite)
                For Each value In Parameters.Values
                    cmd.Parameters.Add(New SqliteParameter With {.Value = value})
                Next
                Return cmd.ExecuteNonQuery()
            End Using
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        Public Sub AddWithValue(parameterName As String, value As Object)
            Values.Add(value)
        End Sub
    End Class

End Namespace
