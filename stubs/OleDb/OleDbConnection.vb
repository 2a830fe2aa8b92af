' Stand-in for the Jet OleDb provider's connection (System.Data.OleDb), handing on to SQLite
' through Mono.Data.Sqlite.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Sqlite As SqliteConnection

        ''' <summary>
        ''' Only the Data Source part of the connection string is used. As with Jet, a missing
        ''' file is not created and Open throws.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            Dim jet As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim file As Object = ""
            jet.TryGetValue("Data Source", file)
            Dim b As New SqliteConnectionStringBuilder With {.DataSource = file, .FailIfMissing = True}
            Sqlite = New SqliteConnection(b.ToString())
        End Sub

        ''' <summary>
        ''' Throws for a missing file and for a file that is not a database.
        ''' </summary>
        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public ReadOnly Property State() As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        ''' <summary>
        ''' "Tables" lists the table name in column 2 and takes the type in restriction 3;
        ''' "Columns" lists the column name in column 3 and takes the table in restriction 2.
        ''' </summary>
        Public Function GetSchema(ByVal collectionName As String, ByVal restrictionValues() As String) As DataTable
            Return Sqlite.GetSchema(collectionName, restrictionValues)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

    End Class

End Namespace
