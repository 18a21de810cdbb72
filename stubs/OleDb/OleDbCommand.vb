' Stand-in for System.Data.OleDb.OleDbCommand and OleDbParameterCollection (Jet 4.0 provider, which Mono does
' not have): the command's Jet SQL is put into SQLite's (JetSql) and run on the connection's SQLite database.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbCommand
        Friend ReadOnly Sqlite As SqliteCommand
        Public Property CommandText() As String
        Public Property CommandType() As CommandType
        Public Property Connection() As OleDbConnection
        Public ReadOnly Property Parameters() As OleDbParameterCollection

        Public Sub New()
            Me.New(New SqliteCommand())
        End Sub

        ''' <summary>
        ''' Also holds the commands that OleDbCommandBuilder hands out.
        ''' </summary>
        Friend Sub New(ByVal command As SqliteCommand)
            Sqlite = command
            CommandText = command.CommandText
            CommandType = Data.CommandType.Text
            Parameters = New OleDbParameterCollection(command.Parameters)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Run(Function(c) c.ExecuteNonQuery())
        End Function

        Public Function ExecuteScalar() As Object
            Return Run(Function(c) c.ExecuteScalar())
        End Function

        ''' <summary>
        ''' Runs work with the SQLite command set to the connection's database and to the text put into SQLite's
        ''' SQL. An error that SQLite reports comes back as an OleDbException, as Jet's do.
        ''' </summary>
        Friend Function Run(Of T)(ByVal work As Func(Of SqliteCommand, T)) As T
            Try
                Sqlite.Connection = Connection.Sqlite
                Sqlite.CommandText = JetSql.Translate(CommandText, Connection.Sqlite)
                Return work(Sqlite)
            Catch ex As SqliteException
                Throw New OleDbException(ex)
            End Try
        End Function
    End Class

    ''' <summary>
    ''' OLE DB binds each "?" of the text to the next parameter, whatever its name; so the parameters go to SQLite
    ''' unnamed, in order.
    ''' </summary>
    Public Class OleDbParameterCollection
        Private ReadOnly mParameters As SqliteParameterCollection

        Friend Sub New(ByVal parameters As SqliteParameterCollection)
            mParameters = parameters
        End Sub

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As DbParameter
            Return mParameters.AddWithValue(Nothing, value)
        End Function

        Public Sub Clear()
            mParameters.Clear()
        End Sub
    End Class
End Namespace
