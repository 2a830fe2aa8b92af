' Stand-in for the Jet OleDb provider's data reader (System.Data.OleDb), handing on to SQLite
' through Mono.Data.Sqlite.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Unlike the real OleDbDataReader, a DbDataReader, this stub is no IDataReader: it implements
    ''' only IDisposable.
    ''' </summary>
    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly Sqlite As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Sqlite = reader
        End Sub

        Public Function Read() As Boolean
            Return Sqlite.Read()
        End Function

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return Sqlite.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Sqlite(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return Sqlite(ordinal)
            End Get
        End Property

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

    End Class

End Namespace
