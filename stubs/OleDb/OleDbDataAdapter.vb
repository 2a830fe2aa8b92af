' Stand-in for the Jet OleDb provider's data adapter, command builder and row-updated event
' (System.Data.OleDb), handing on to SQLite through Mono.Data.Sqlite.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbRowUpdatedEventArgs
        Inherits RowUpdatedEventArgs

        Public Sub New(ByVal e As RowUpdatedEventArgs)
            MyBase.New(e.Row, e.Command, e.StatementType, e.TableMapping)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        ''' <summary>
        ''' Raised after each row is written, on the adapter's connection, so that a handler can
        ''' read SELECT @@IDENTITY and set the new key in the row before it is accepted.
        ''' </summary>
        Public Event RowUpdated(ByVal sender As Object, ByVal e As OleDbRowUpdatedEventArgs)

        Public ReadOnly SelectCommand As OleDbCommand
        Friend ReadOnly Sqlite As New SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
            AddHandler Sqlite.RowUpdated, Sub(sender, e) RaiseEvent RowUpdated(Me, New OleDbRowUpdatedEventArgs(e))
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Sqlite.SelectCommand = SelectCommand.ToSqlite()
            Return Sqlite.Fill(dataTable)
        End Function

        ''' <summary>
        ''' Writes the added, changed and deleted rows with the commands an OleDbCommandBuilder
        ''' made from SelectCommand.
        ''' </summary>
        Public Function Update(ByVal dataTable As DataTable) As Integer
            Sqlite.SelectCommand = SelectCommand.ToSqlite()
            Return Sqlite.Update(dataTable)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

    End Class

    Public Class OleDbCommandBuilder
        Implements IDisposable

        Private ReadOnly Sqlite As SqliteCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            Sqlite = New SqliteCommandBuilder(adapter.Sqlite)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

    End Class

End Namespace
