' Stand-in for the Jet OleDb provider's SQL dialect, handing on to SQLite: the one place where
' what Jet reads differently from SQLite is translated.
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Friend Module JetSql

        ''' <summary>
        ''' SELECT @@IDENTITY becomes the key of the row last inserted on the connection, and a
        ''' Counter column with its PRIMARY KEY(ID) an auto-numbered key that, as in Jet, never
        ''' hands out the number of a deleted row again.
        ''' Other statements the program holds read the same in both: ? placeholders are bound by
        ''' position, (A INNER JOIN B ON ...) nests as in Jet, TEXT(50), LONG, YESNO and DECIMAL
        ''' are accepted as column types, and Date values are written and compared as
        ''' "yyyy-MM-dd HH:mm:ss.FFFFFFF" text, which sorts as the dates do, and read back as Date
        ''' from DATETIME columns.
        ''' </summary>
        Function ToSqlite(ByVal sql As String) As String
            sql = Regex.Replace(sql, "@@IDENTITY", "last_insert_rowid()", RegexOptions.IgnoreCase)
            Return Regex.Replace(sql, "(\w+) Counter(.*), PRIMARY KEY\(\1\)", "$1 INTEGER PRIMARY KEY AUTOINCREMENT$2", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        End Function

    End Module

End Namespace
