' Stand-in for System.Data.OleDb.OleDbDataAdapter and OleDbCommandBuilder (Jet 4.0 provider, which Mono does not
' have): SQLite's data adapter and command builder do the work, on the select command's SQLite command.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    ''' <summary>
    ''' Wraps SQLite's adapter and command builder; every fill, update and generated command goes
    ''' through the select command's Run, so that command must be set first.
    ''' </summary>
    Public Class OleDbDataAdapter
        Friend ReadOnly Sqlite As New SqliteDataAdapter()
        Private mSelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand()
            SelectCommand.CommandText = selectCommandText
            SelectCommand.Connection = selectConnection
        End Sub

        Public Property SelectCommand() As OleDbCommand
            Get
                Return mSelectCommand
            End Get
            Set(ByVal value As OleDbCommand)
                mSelectCommand = value
                ' Setting Nothing throws a NullReferenceException in this stub, unlike
                ' OleDbDataAdapter, which accepts it.
                Sqlite.SelectCommand = value.Sqlite
            End Set
        End Property

        Public Property AcceptChangesDuringFill() As Boolean
            Get
                Return Sqlite.AcceptChangesDuringFill
            End Get
            Set(ByVal value As Boolean)
                Sqlite.AcceptChangesDuringFill = value
            End Set
        End Property

        Public Property ContinueUpdateOnError() As Boolean
            Get
                Return Sqlite.ContinueUpdateOnError
            End Get
            Set(ByVal value As Boolean)
                Sqlite.ContinueUpdateOnError = value
            End Set
        End Property

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return Fill(dataSet, "Table")
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            ' With no select command this throws NullReferenceException, where the real adapter
            ' throws InvalidOperationException.
            Return mSelectCommand.Run(Function(c) Sqlite.Fill(dataSet, srcTable))
        End Function

        ''' <summary>
        ''' Saves the edited, added and deleted rows through the commands of the adapter's OleDbCommandBuilder.
        ''' </summary>
        Public Function Update(ByVal dataSet As DataSet) As Integer
            Return Update(dataSet, "Table")
        End Function

        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return mSelectCommand.Run(Function(c) Sqlite.Update(dataSet, srcTable))
        End Function

        Public Sub Dispose()
            Sqlite.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Makes the adapter's INSERT, UPDATE and DELETE commands from its select command's table and key.
    ''' </summary>
    Public Class OleDbCommandBuilder
        Private ReadOnly mAdapter As OleDbDataAdapter
        Private ReadOnly Sqlite As SqliteCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            mAdapter = adapter
            Sqlite = New SqliteCommandBuilder(adapter.Sqlite)
        End Sub

        Public Function GetInsertCommand() As OleDbCommand
            Return mAdapter.SelectCommand.Run(Function(c) New OleDbCommand(Sqlite.GetInsertCommand()))
        End Function

        Public Function GetUpdateCommand() As OleDbCommand
            Return mAdapter.SelectCommand.Run(Function(c) New OleDbCommand(Sqlite.GetUpdateCommand()))
        End Function

        Public Sub RefreshSchema()
            Sqlite.RefreshSchema()
        End Sub

        Public Sub Dispose()
            Sqlite.Dispose()
        End Sub
    End Class
End Namespace
