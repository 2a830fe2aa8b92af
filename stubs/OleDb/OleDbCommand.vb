' Stand-in for the Jet OleDb provider's command, parameters and type codes (System.Data.OleDb),
' handing on to SQLite through Mono.Data.Sqlite.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        [Date] = 7
    End Enum

    ''' <summary>
    ''' Name and type are not kept: values are bound to the ? placeholders in the order they were
    ''' added, each as the type of the value itself.
    ''' </summary>
    Public Class OleDbParameter
        Public Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter
            Add(p)
            Return p
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.Value = value}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public CommandText As String
        Public Connection As OleDbConnection
        Public CommandTimeout As Integer = 30
        Public CommandType As CommandType = CommandType.Text
        Public ReadOnly Parameters As New OleDbParameterCollection
        Private ReadOnly Sqlite As New SqliteCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal conn As OleDbConnection)
            CommandText = cmdText
            Connection = conn
        End Sub

        ''' <summary>
        ''' The SQLite command as it stands now: the text translated once, in JetSql, and the
        ''' parameter values as unnamed, positional SQLite parameters.
        ''' </summary>
        Friend Function ToSqlite() As SqliteCommand
            Sqlite.Connection = Connection.Sqlite
            Sqlite.CommandText = JetSql.ToSqlite(CommandText)
            Sqlite.CommandTimeout = CommandTimeout
            Sqlite.Parameters.Clear()
            For Each p As OleDbParameter In Parameters
                Sqlite.Parameters.Add(New SqliteParameter With {.Value = p.Value})
            Next
            Return Sqlite
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        ''' <summary>
        ''' Returns Nothing when the query gives no row.
        ''' </summary>
        Public Function ExecuteScalar() As Object
            Return ToSqlite().ExecuteScalar()
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return ToSqlite().ExecuteNonQuery()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

    End Class

End Namespace
