' Stand-in for System.Data.OleDb.OleDbConnection with the Jet 4.0 provider, which Mono does not have: the .mdb
' file named by the Jet connection string is opened as an SQLite database through Mono.Data.Sqlite.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Friend ReadOnly Sqlite As New SqliteConnection()
        Private mConnectionString As String = ""

        ''' <summary>
        ''' "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=file.mdb". The path may be written with backslashes; as
        ''' for Jet, the file must exist.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return mConnectionString
            End Get
            Set(ByVal value As String)
                Dim jet As New DbConnectionStringBuilder()
                jet.ConnectionString = value
                Dim file As New SqliteConnectionStringBuilder()
                file.DataSource = CStr(jet("Data Source")).Replace("\", "/")
                file.FailIfMissing = True
                Sqlite.ConnectionString = file.ConnectionString
                mConnectionString = value
            End Set
        End Property

        Public ReadOnly Property State() As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Try
                Sqlite.Open()
            Catch ex As SqliteException
                Throw New OleDbException(ex)
            End Try
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        ''' <summary>
        ''' Closes the file. As with OLE DB, the connection can then be given a file again and opened.
        ''' </summary>
        Public Sub Dispose()
            Close()
        End Sub
    End Class
End Namespace
