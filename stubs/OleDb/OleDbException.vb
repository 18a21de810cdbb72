' Stand-in for System.Data.OleDb.OleDbException (Jet 4.0 provider, which Mono does not have): an error that SQLite
' reported, handed back as the provider's error type that the program's Catch blocks expect.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbException
        Inherits Common.DbException

        Friend Sub New(ByVal ex As SqliteException)
            MyBase.New(ex.Message, ex)
        End Sub
    End Class
End Namespace
