' Holds a pace car throttle profile in three channels of up to 1001 samples each, with a value
' byte and a modifier byte per sample, and keeps it in the PaceThrottle and PaceThrottleValue
' tables of a Jet database. Channels 1 and 2 hold two recorded laps and channel 3 the combined or
' user lap, which Calculate builds from the first two. Load fills the arrays from a stored ID,
' Save updates or inserts, and Delete removes the rows and then calls Reset. Each database method
' opens and closes its own connection.
Imports System.Data.OleDb


Public Class PaceCarThrottle

    ''' <summary>
    ''' Database ID of the loaded profile; 0 means none, which Load(0), Reset and Delete rely on.
    ''' </summary>
    Public dRowID As Integer

    Public Description As String

    ''' <summary>
    ''' The first index is the channel 1 to 3, and index 0 is never used here; the second is the
    ''' sample position 0 to 1000, so a FromStart above 1000 throws in Load.
    ''' </summary>
    Public Value(3, 1000) As Byte
    Public Modifiers(3, 1000) As Byte
    ''' <summary>
    ''' Number of samples in use per channel.
    ''' </summary>
    Public Count(3) As Integer

    Public Editing As Boolean


    Public Sub Reset()

        Dim iChan, iRow As Integer
        dRowID = 0
        Description = ""
        Editing = False
        ' Starts at 1 because channel slot 0 is unused.
        For iChan = 1 To 3
            Count(iChan) = 0
            For iRow = 0 To 1000
                Value(iChan, iRow) = 0
                Modifiers(iChan, iRow) = 0
            Next
        Next

    End Sub


    Public Sub Calculate()

        Dim iRow As Integer

        ' Channel 3 runs as long as the longer lap.
        Count(3) = Math.Max(Count(1), Count(2))

        For iRow = 0 To Count(3) - 1

            ' Bitwise Or keeps flags from both laps, e.g. 1 Or 4 gives 5.
            Modifiers(3, iRow) = Modifiers(1, iRow) Or Modifiers(2, iRow)

            ' Past the end of the shorter lap its slots are normally 0 from Reset, so Max yields
            ' the longer lap's value, e.g. with counts 3 and 5, rows 3 and 4 copy lap 2.
            If iRow > (Count(1) - 1) OrElse iRow > (Count(2) - 1) Then
                Value(3, iRow) = Math.Max(Value(1, iRow), Value(2, iRow))
            Else
                ' Averages the two laps; Math.Round rounds halves to even, so 100 and 53 give
                ' 76.5, stored as 76.
                Value(3, iRow) = Math.Round((Value(1, iRow) + Value(2, iRow)) / 2.0)
            End If

        Next

    End Sub


    ''' <summary>
    ''' An id above 0 reads from the database; anything else clears the profile. The arrays are not
    ''' cleared before reading, so slots beyond the new counts keep earlier values.
    ''' </summary>
    Public Sub Load(ByVal id As Integer)

        If id > 0 Then

            Dim Conn As OleDbConnection
            Dim Command As OleDbCommand
            Dim Reader As OleDbDataReader

            Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MySettings.DBFile)
            Try
                ' A failed open is swallowed; the State check below then skips all reads and
                ' leaves the fields unchanged.
                Conn.Open()
            Catch ex As Exception
            End Try
            If Conn.State = ConnectionState.Open Then
                Dim iRowCount As Integer
                Dim sSQL As String

                sSQL = "SELECT * FROM PaceThrottle WHERE ID = " & id
                Command = New OleDbCommand(sSQL, Conn)
                Reader = Command.ExecuteReader
                If Reader.HasRows Then
                    Reader.Read()
                    dRowID = CInt(Reader("ID"))
                    Description = CStr(Reader("Name"))
                    Count(1) = CInt(Reader("Lap1Count"))
                    Count(2) = CInt(Reader("Lap2Count"))
                    ' Count(3) comes from the stored LapUserCount, not from the loaded rows.
                    Count(3) = CInt(Reader("LapUserCount"))
                Else
                    MsgBox("There is a database problem with pace car throttle ID = " & id)
                End If
                Reader.Close()
                Command.Dispose()

                ' FromStart of each row is the sample index it fills; a NULL column is stored as
                ' 0.
                sSQL = "SELECT * FROM PaceThrottleValue WHERE PaceThrottleID = " & id & " ORDER BY FromStart"
                Command = New OleDbCommand(sSQL, Conn)
                Reader = Command.ExecuteReader
                If Reader.HasRows Then
                    iRowCount = 0

                    Do While Reader.Read()
                        iRowCount += 1

                        If Not IsDBNull(Reader("Lap1")) Then
                            Value(1, CInt(Reader("FromStart"))) = CByte(Reader("Lap1"))
                        Else
                            Value(1, CInt(Reader("FromStart"))) = 0
                        End If
                        If Not IsDBNull(Reader("Lap2")) Then
                            Value(2, CInt(Reader("FromStart"))) = CByte(Reader("Lap2"))
                        Else
                            Value(2, CInt(Reader("FromStart"))) = 0
                        End If
                        If Not IsDBNull(Reader("LapUser")) Then
                            Value(3, CInt(Reader("FromStart"))) = CByte(Reader("LapUser"))
                        Else
                            Value(3, CInt(Reader("FromStart"))) = 0
                        End If

                        If Not IsDBNull(Reader("Lap1Modifiers")) Then
                            Modifiers(1, CInt(Reader("FromStart"))) = CByte(Reader("Lap1Modifiers"))
                        Else
                            Modifiers(1, CInt(Reader("FromStart"))) = 0
                        End If
                        If Not IsDBNull(Reader("Lap2Modifiers")) Then
                            Modifiers(2, CInt(Reader("FromStart"))) = CByte(Reader("Lap2Modifiers"))
                        Else
                            Modifiers(2, CInt(Reader("FromStart"))) = 0
                        End If
                        If Not IsDBNull(Reader("LapUserModifiers")) Then
                            Modifiers(3, CInt(Reader("FromStart"))) = CByte(Reader("LapUserModifiers"))
                        Else
                            Modifiers(3, CInt(Reader("FromStart"))) = 0
                        End If

                    Loop
                    ' The number of value rows must equal LapUserCount; on a mismatch only a
                    ' message is shown and the loaded data stays.
                    If iRowCount <> Count(3) Then MsgBox("There is a database problem with pace car throttle ID = " & id)
                Else
                    MsgBox("There is a database problem with pace car throttle ID = " & id)
                End If
                Reader.Close()
                Command.Dispose()

                Conn.Close()
            End If
            Conn.Dispose()

        Else

            Reset()

        End If

    End Sub


    ''' <summary>
    ''' With asNew False, only the name and channel 3 are written; the counts and laps 1 and 2 stay
    ''' as stored. With asNew True, a header row and all value rows are inserted.
    ''' </summary>
    Public Sub Save(ByVal asNew As Boolean)

        Dim Conn As OleDbConnection
        Dim Command As OleDbCommand
        Dim sSQL As String
        Dim iRow As Integer

        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MySettings.DBFile)
        Try
            Conn.Open()
        Catch ex As Exception
        End Try
        If Conn.State = ConnectionState.Open Then

            If Not asNew Then

                ' OleDb binds ? placeholders by position, so the name "@Name" has no effect.
                sSQL = "UPDATE PaceThrottle SET Name=? WHERE ID=" & dRowID
                Command = New OleDbCommand(sSQL, Conn)
                Command.Parameters.AddWithValue("@Name", Description)
                Command.ExecuteNonQuery()
                Command.Dispose()

                For iRow = 0 To Count(3) - 1
                    ' An UPDATE changes only rows that already exist, so samples past the stored
                    ' row count are not added.
                    sSQL = "UPDATE PaceThrottleValue SET LapUser=" & Value(3, iRow) & _
                        ",LapUserModifiers=" & Modifiers(3, iRow) & _
                        " WHERE PaceThrottleID=" & dRowID & " AND FromStart=" & iRow
                    Command = New OleDbCommand(sSQL, Conn)
                    Command.ExecuteNonQuery()
                    Command.Dispose()
                Next

            Else

                sSQL = "INSERT INTO PaceThrottle(Name,Lap1Count,Lap2Count,LapUserCount) VALUES(?," & Count(1) & "," & Count(2) & "," & Count(3) & ")"
                Command = New OleDbCommand(sSQL, Conn)
                Command.Parameters.AddWithValue("@Name", Description)
                Command.ExecuteNonQuery()
                Command.Dispose()

                ' The highest ID is taken as the new row's ID and kept in dRowID, so the value
                ' rows and later saves refer to it.
                sSQL = "SELECT MAX(ID) FROM PaceThrottle"
                Command = New OleDbCommand(sSQL, Conn)
                dRowID = CInt(Command.ExecuteScalar())
                Command.Dispose()

                For iRow = 0 To Count(3) - 1

                    sSQL = "INSERT INTO PaceThrottleValue" & _
                        "(PaceThrottleID,FromStart,Lap1,Lap2,LapUser,Lap1Modifiers,Lap2Modifiers,LapUserModifiers) " & _
                        "VALUES (" & dRowID & "," & iRow & "," & _
                        Value(1, iRow) & "," & Value(2, iRow) & "," & Value(3, iRow) & "," & _
                        Modifiers(1, iRow) & "," & Modifiers(2, iRow) & "," & Modifiers(3, iRow) & ")"
                    Command = New OleDbCommand(sSQL, Conn)
                    Command.ExecuteNonQuery()
                    Command.Dispose()

                Next

            End If

            Conn.Close()
        Else
            MsgBox("Could not save the recording.  Please check your database settings")
        End If
        Conn.Dispose()

    End Sub


    ''' <summary>
    ''' Does nothing when the connection fails to open or no profile is loaded, with no message in
    ''' either case.
    ''' </summary>
    Public Sub Delete()

        Dim Conn As OleDbConnection
        Dim Command As OleDbCommand
        Dim sSQL As String

        Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MySettings.DBFile)
        Try
            Conn.Open()
        Catch ex As Exception
        End Try
        If Conn.State = ConnectionState.Open Then

            If dRowID > 0 Then

                sSQL = "DELETE FROM PaceThrottle WHERE ID=" & dRowID
                Command = New OleDbCommand(sSQL, Conn)
                Command.ExecuteNonQuery()
                Command.Dispose()

                sSQL = "DELETE FROM PaceThrottleValue WHERE PaceThrottleID=" & dRowID
                Command = New OleDbCommand(sSQL, Conn)
                Command.ExecuteNonQuery()
                Command.Dispose()

                ' Clearing dRowID makes a second Delete a no-op.
                Reset()
            End If

            Conn.Close()
        End If
        Conn.Dispose()

    End Sub


End Class
