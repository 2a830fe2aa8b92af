' Starts the program and holds the shared state that the rest of it reaches through module
' members: the race controller, six cars, two powerbases, the settings, the music library and the
' speech synthesizer. Main checks a licence stored in the registry, loads the settings, wires the
' events through JoinParts, then runs the main window. TestDB accepts an OLE DB database file only
' if it has Car and Track tables, and brings an older file up to date by creating missing tables
' and adding missing columns. PlaySound picks an embedded sound, a music-library file, speech or
' silence for each sound according to the settings. It uses LastSound and LastSoundTime so that
' routine sounds don't cut across a longer announcement that is still playing. CalculateProfile
' smooths a 16-point throttle profile.
Imports System.Speech.Synthesis

Module MainModule

    ''' <summary>
    ''' User name read from the registry at start-up; CheckKey derives the expected licence key from
    ''' it.
    ''' </summary>
    Public ProgramLicensedUser As String
    Public ProgramLicensed As Boolean
    ''' <summary>
    ''' Cars, MainPB, PLPB and Race are created in JoinParts, so they stay Nothing until Main has
    ''' called it.
    ''' </summary>
    Public Cars As CarCollection
    Public MainPB As Powerbase
    Public PLPB As Powerbase
    Public Race As RaceControl
    Public DBExists As Boolean

    'Sound effects
    Public Const SoundFantastic As Integer = 1
    Public Const SoundGo As Integer = 2
    Public Const SoundLap As Integer = 3
    Public Const SoundLeading As Integer = 4
    Public Const SoundPitGo As Integer = 5
    Public Const SoundPitlane As Integer = 6
    Public Const SoundPitStop As Integer = 7
    Public Const SoundRaceExit As Integer = 8
    Public Const SoundWinner As Integer = 9
    Public Const SoundQlyFinish As Integer = 10

    Public MusicLibrary As csMusicLibrary
    ''' <summary>
    ''' Written only at the end of a PlaySound call that was not skipped; IsSoundPlaying measures
    ''' elapsed time from LastSoundTime and PlaySound branches on LastSound.
    ''' </summary>
    Private LastSoundTime As Date
    Private LastSound As Integer
    Public synth As SpeechSynthesizer
    Public MySettings As RegistrySettings

    ''' <summary>
    ''' Windows multimedia timer calls: timeGetTime returns milliseconds since system start, and
    ''' each timeBeginPeriod is expected to be matched by a timeEndPeriod with the same period.
    ''' </summary>
    Public Declare Function timeGetTime Lib "winmm.dll" () As Int32

    Public Declare Function timeBeginPeriod Lib "winmm.dll" (ByVal uPeriod As Int32) As Int32

    Public Declare Function timeEndPeriod Lib "winmm.dll" (ByVal uPeriod As Int32) As Int32

    ''' <summary>
    ''' Program start: the licence check, the settings, the parts joined, and the main window.
    ''' </summary>
    Sub Main()
        ' Registry.GetValue returns Nothing, not the "" default, when this key is absent, which is
        ' why CheckKey also tests for Nothing.
        Dim RootKey As String = "HKEY_CURRENT_USER\Software\SSD Console"

        Application.EnableVisualStyles()
        ProgramLicensedUser = My.Computer.Registry.GetValue(RootKey, "User", "")
        ProgramLicensed = CheckKey(ProgramLicensedUser, My.Computer.Registry.GetValue(RootKey, "License", ""))
        ' The second test reads ProgramLicensed again, so whatever the dialog leaves in it decides
        ' whether start-up goes on; otherwise Main ends before any settings or window exist.
        If Not ProgramLicensed Then LicenseForm.ShowDialog()
        If Not ProgramLicensed Then Exit Sub

        ' Settings load before JoinParts and the window because PlaySound reads MySettings for
        ' every sound choice.
        MySettings = New RegistrySettings
        MySettings.Load()
        JoinParts()
        ' The window's handle is made before it runs: under Mono a handle made while showing is
        ' not seen as another thread's during Load, where auto-connect starts the powerbase.
        Dim handle As IntPtr = MainForm.Handle
        Application.Run(MainForm)
    End Sub

    ''' <summary>
    ''' The shared objects every part reads, with the powerbase and car events joined to the race
    ''' handlers of the same name.
    ''' </summary>
    Sub JoinParts()
        Dim c As Car
        ' Race must exist before the AddHandler calls: AddressOf Race.X binds to the instance held
        ' at that moment, so replacing Race later would leave the events going to the old object.
        Race = New RaceControl
        synth = New SpeechSynthesizer
        MusicLibrary = New csMusicLibrary
        Cars = New CarCollection
        ' Six cars with IDs 1 to 6; each car's own PitDataReceived goes to the same Race handler
        ' that the powerbases use for theirs.
        For i As Integer = 1 To 6
            c = New Car
            c.ID = i
            AddHandler c.PitDataReceived, AddressOf Race.PitDataReceived
            Cars.Add(c)
        Next
        MainPB = New Powerbase
        MainPB.Name = "SF"
        PLPB = New Powerbase
        PLPB.Name = "PL"
        ' Both powerbases are joined to the same five Race handlers, so each handler is called for
        ' events from either base.
        For Each pb As Powerbase In New Powerbase() {MainPB, PLPB}
            AddHandler pb.CarDataReceived, AddressOf Race.CarDataReceived
            AddHandler pb.RaceDataReceived, AddressOf Race.RaceDataReceived
            AddHandler pb.EEPROMDataReceived, AddressOf Race.EEPROMDataReceived
            AddHandler pb.TrackCallDataReceived, AddressOf Race.TrackCallDataReceived
            AddHandler pb.PitDataReceived, AddressOf Race.PitDataReceived
        Next
    End Sub

    ''' <summary>
    ''' Case-insensitive search of column 2, TABLE_NAME in the OLE DB "Tables" schema; an empty list
    ''' gives False.
    ''' </summary>
    Function TestTable(ByVal TableList As DataTable, ByVal TableName As String) As Boolean
        Dim i As Integer
        For i = 0 To TableList.Rows.Count - 1
            If String.Compare(TableList.Rows(i)(2).ToString(), TableName, True) = 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Same search over column 3, COLUMN_NAME in the OLE DB "Columns" schema; a table with no
    ''' columns listed gives False.
    ''' </summary>
    Function TestColumn(ByVal ColumnList As DataTable, ByVal ColumnName As String) As Boolean
        Dim i As Integer
        For i = 0 To ColumnList.Rows.Count - 1
            If String.Compare(ColumnList.Rows(i)(3).ToString(), ColumnName, True) = 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns True only when the file opens and holds Car and Track tables, and only then upgrades
    ''' the file in place. Any exception, including one part-way through the upgrade, returns False,
    ''' and changes already made stay because no transaction wraps them.
    ''' </summary>
    Function TestDB(ByVal dbfile As String) As Boolean
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String
        ' The four restrictions are catalog, schema, table name and table type; only the type is
        ' set, so the list holds user tables and leaves out views and system tables.
        Dim restrictions() As String = New String(3) {}
        Dim tables As DataTable
        Dim cols As DataTable
        Dim conn As New System.Data.OleDb.OleDbConnection( _
           "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
           dbfile)
        Try
            conn.Open()
            If conn.State <> ConnectionState.Open Then
                TestDB = False
            Else
                restrictions(3) = "Table"
                tables = conn.GetSchema("Tables", restrictions)
                If TestTable(tables, "Car") AndAlso _
                TestTable(tables, "Track") Then
                    TestDB = True
                    ' tables is the table list read before any CREATE, so each check sees the file
                    ' as it was opened.
                    If TestTable(tables, "Throttle") = False Then
                        sql = "CREATE TABLE Throttle (ID Counter, Name TEXT(50) NOT NULL, Val1 INTEGER NOT NULL, Val2 INTEGER NOT NULL, Val3 INTEGER NOT NULL, Val4 INTEGER NOT NULL, " & _
                            "Val5 INTEGER NOT NULL, Val6 INTEGER NOT NULL, Val7 INTEGER NOT NULL, Val8 INTEGER NOT NULL, " & _
                            "Val9 INTEGER NOT NULL, Val10 INTEGER NOT NULL, Val11 INTEGER NOT NULL, Val12 INTEGER NOT NULL, " & _
                            "Val13 INTEGER NOT NULL, Val14 INTEGER NOT NULL, Val15 INTEGER NOT NULL, Val16 INTEGER NOT NULL, PRIMARY KEY(ID))"
                        cmd = New OleDb.OleDbCommand(sql, conn)
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                    End If
                    If TestTable(tables, "PaceCar") = False Then
                        sql = "CREATE TABLE PaceCar (ID Counter, CarID INTEGER NOT NULL, TrackID INTEGER NOT NULL, StartThrottle INTEGER NOT NULL, " & _
                            "TargetLapTime LONG NOT NULL, LaneChange YESNO NOT NULL, PaceThrottleID INTEGER NOT NULL, PRIMARY KEY(ID))"
                        cmd = New OleDb.OleDbCommand(sql, conn)
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                    End If
                    If TestTable(tables, "PaceThrottle") = False Then
                        sql = "CREATE TABLE PaceThrottle (ID Counter, Name TEXT(50), Lap1Count INTEGER NOT NULL, " & _
                            "Lap2Count INTEGER NOT NULL, LapUserCount INTEGER NOT NULL, PRIMARY KEY(ID))"
                        cmd = New OleDb.OleDbCommand(sql, conn)
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                    End If
                    If TestTable(tables, "PaceThrottleValue") = False Then
                        sql = "CREATE TABLE PaceThrottleValue (ID Counter, PaceThrottleID INTEGER NOT NULL," & _
                            "FromStart LONG NOT NULL, Lap1 INTEGER NOT NULL, Lap2 INTEGER NOT NULL, LapUser INTEGER NOT NULL, PRIMARY KEY(ID))"
                        cmd = New OleDb.OleDbCommand(sql, conn)
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                    End If
                    ' The third restriction is the table name, so cols lists only Lap's columns;
                    ' it is read again for each table below.
                    cols = conn.GetSchema("Columns", New String() {Nothing, Nothing, "Lap"})
                    ' Each missing column is added and then set for every existing row, since
                    ' ALTER leaves old rows Null. If Lap itself is absent the column list is
                    ' empty, the ALTER throws, and the Catch returns False.
                    If TestColumn(cols, "LapEnd") = False Then
                        cmd = New OleDb.OleDbCommand()
                        cmd.Connection = conn
                        cmd.CommandText = "ALTER TABLE Lap ADD COLUMN LapEnd LONG"
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "UPDATE Lap SET LapEnd=0"
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                    End If
                    If TestColumn(cols, "PitTime") = False Then
                        cmd = New OleDb.OleDbCommand()
                        cmd.Connection = conn
                        cmd.CommandText = "ALTER TABLE Lap ADD COLUMN PitTime LONG"
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "UPDATE Lap SET PitTime=0"
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                    End If
                    If TestColumn(cols, "FuelEnd") = False Then
                        cmd = New OleDb.OleDbCommand()
                        cmd.Connection = conn
                        cmd.CommandText = "ALTER TABLE Lap ADD COLUMN FuelEnd DECIMAL"
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "UPDATE Lap SET FuelEnd=0"
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                    End If
                    cols = conn.GetSchema("Columns", New String() {Nothing, Nothing, "PaceThrottleValue"})
                    If TestColumn(cols, "Lap1Modifiers") = False Then
                        cmd = New OleDb.OleDbCommand()
                        cmd.Connection = conn
                        cmd.CommandText = "ALTER TABLE PaceThrottleValue ADD COLUMN Lap1Modifiers INTEGER"
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "UPDATE PaceThrottleValue SET Lap1Modifiers=0"
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                    End If
                    If TestColumn(cols, "Lap2Modifiers") = False Then
                        cmd = New OleDb.OleDbCommand()
                        cmd.Connection = conn
                        cmd.CommandText = "ALTER TABLE PaceThrottleValue ADD COLUMN Lap2Modifiers INTEGER"
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "UPDATE PaceThrottleValue SET Lap2Modifiers=0"
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                    End If
                    If TestColumn(cols, "LapUserModifiers") = False Then
                        cmd = New OleDb.OleDbCommand()
                        cmd.Connection = conn
                        cmd.CommandText = "ALTER TABLE PaceThrottleValue ADD COLUMN LapUserModifiers INTEGER"
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "UPDATE PaceThrottleValue SET LapUserModifiers=0"
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                    End If
                    cols = conn.GetSchema("Columns", New String() {Nothing, Nothing, "Driver"})
                    If TestColumn(cols, "Pronounced") = False Then
                        cmd = New OleDb.OleDbCommand()
                        cmd.Connection = conn
                        cmd.CommandText = "ALTER TABLE Driver ADD COLUMN Pronounced TEXT(50)"
                        cmd.ExecuteNonQuery()
                        ' Existing drivers take their Name as the pronounced form, so no row is
                        ' left Null.
                        cmd.CommandText = "UPDATE Driver SET Pronounced=Name"
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                    End If
                Else
                    TestDB = False
                End If
            End If
            ' An exception skips this Close, but the Dispose after the Try still closes the
            ' connection.
            conn.Close()
        Catch ex As Exception
            TestDB = False
        End Try
        conn.Dispose()
    End Function

    ''' <summary>
    ''' An empty or Nothing user returns False. Otherwise it sums the character codes, derives four
    ''' numbers with sine, cosine and tangent, formats each through FormatKey and joins them with
    ''' dashes. The stored key must equal that text exactly, dashes included.
    ''' </summary>
    Function CheckKey(ByVal emailStr As String, ByVal keyStr As String) As Boolean
        Dim checkSum As Decimal
        Dim mult, subt, sinv, cos1, cos2 As Decimal
        Dim temp As String

        checkSum = 0
        If IsNothing(emailStr) OrElse emailStr.Length = 0 Then
            Return False
        Else
            For mult = 0 To emailStr.Length - 1 Step 1
                checkSum += Asc(emailStr(CInt(mult)))
            Next
            sinv = Math.Sin(checkSum)
            cos1 = Math.Cos((312 * emailStr.Length - 72) / sinv)
            subt = Math.Tan(emailStr.GetHashCode)
            cos2 = Math.Cos((subt - cos1) / sinv)
            temp = FormatKey(cos1) & "-" & FormatKey(subt) & "-" & FormatKey(sinv) & "-" & FormatKey(cos2)
            If temp = keyStr Then
                Return True
            Else
                Return False
            End If
        End If
    End Function


    ''' <summary>
    ''' Abs makes the value non-negative, so Int just drops the fraction, and the format pads to
    ''' four digits without limiting the width. Examples: 0.5 gives 500, shown as "0500"; 12.3456
    ''' gives 12345.6, which becomes 12345 and is shown as "12345".
    ''' </summary>
    Private Function FormatKey(ByVal value As Decimal) As String
        Return Format(Int((Math.Abs(value) * 1000)), "0000")
    End Function


    ''' <summary>
    ''' sfile is a sound setting. "None" never counts as playing. "Default" counts as playing while
    ''' fewer than duration milliseconds have passed since LastSoundTime. Any other value, "Speech"
    ''' included, is answered by the music library's own isPlaying.
    ''' </summary>
    Function IsSoundPlaying(ByVal sfile As String, ByVal duration As Long) As Boolean
        Dim t As TimeSpan
        t = Now.Subtract(LastSoundTime)
        Select Case sfile
            Case "None"
                Return False
            Case "Default"
                If t.TotalMilliseconds > duration Then
                    Return False
                Else
                    Return True
                End If
            Case Else
                Return MusicLibrary.isPlaying
        End Select
    End Function

    Sub PlaySound(ByVal sound As Integer, ByVal drivername As String)
        ' The six announcement sounds in this test always play and may interrupt. The others
        ' (Fantastic, Go, Lap, Pitlane) are dropped while the previous sound was an announcement
        ' that is still playing. Example: Winner set to "Default" played 3000 ms ago; 3000 is not
        ' over 5760, so a Lap sound exits here.
        If (sound <> SoundPitStop AndAlso sound <> SoundRaceExit AndAlso sound <> SoundLeading AndAlso sound <> SoundWinner AndAlso sound <> SoundPitGo AndAlso sound <> SoundQlyFinish) Then
            Select Case LastSound
                Case SoundPitStop
                    If IsSoundPlaying(MySettings.SoundPitStop, 3826) Then Exit Sub
                Case SoundRaceExit
                    If IsSoundPlaying(MySettings.SoundRaceExit, 6191) Then Exit Sub
                Case SoundLeading
                    If IsSoundPlaying(MySettings.SoundLeading, 1971) Then Exit Sub
                Case SoundWinner
                    If IsSoundPlaying(MySettings.SoundWinner, 5760) Then Exit Sub
                Case SoundPitGo
                    If IsSoundPlaying(MySettings.SoundPitGo, 1421) Then Exit Sub
                Case SoundQlyFinish
                    If IsSoundPlaying(MySettings.SoundQlyFinish, 2464) Then Exit Sub
            End Select
        End If
        ' Each setting is "Default" for the embedded resource, "None" for silence, "Speech"
        ' (Leading and PitStop only) for synthesized text, or else a file name for the music
        ' library.
        Select Case sound
            Case SoundFantastic
                Select Case MySettings.SoundFantastic
                    Case "Default"
                        MusicLibrary.stopPlay()
                        ' The library is stopped first so only one source plays. Audio.Play in
                        ' Background returns at once, which is why IsSoundPlaying must judge
                        ' "Default" sounds by elapsed time.
                        My.Computer.Audio.Play(My.Resources.SoundFantastic, AudioPlayMode.Background)
                    Case "None"
                    Case Else
                        ' The built-in player is stopped before the file starts, the mirror of the
                        ' "Default" branch.
                        My.Computer.Audio.Stop()
                        MusicLibrary.filename = MySettings.SoundFantastic
                        MusicLibrary.playMusic()
                End Select
            Case SoundLap
                Select Case MySettings.SoundLap
                    Case "Default"
                        MusicLibrary.stopPlay()
                        My.Computer.Audio.Play(My.Resources.SoundLap, AudioPlayMode.Background)
                    Case "None"
                    Case Else
                        My.Computer.Audio.Stop()
                        MusicLibrary.filename = MySettings.SoundLap
                        MusicLibrary.playMusic()
                End Select
            Case SoundLeading
                Select Case MySettings.SoundLeading
                    Case "Default"
                        MusicLibrary.stopPlay()
                        My.Computer.Audio.Play(My.Resources.SoundLeading, AudioPlayMode.Background)
                    Case "Speech"
                        ' This branch stops neither player, so speech can overlap a sound that is
                        ' already playing.
                        synth.SpeakAsync(drivername & ". You are leading the race")
                    Case "None"
                    Case Else
                        My.Computer.Audio.Stop()
                        MusicLibrary.filename = MySettings.SoundLeading
                        MusicLibrary.playMusic()
                End Select
            Case SoundPitGo
                Select Case MySettings.SoundPitGo
                    Case "Default"
                        MusicLibrary.stopPlay()
                        My.Computer.Audio.Play(My.Resources.SoundPitGo, AudioPlayMode.Background)
                    Case "None"
                    Case Else
                        My.Computer.Audio.Stop()
                        MusicLibrary.filename = MySettings.SoundPitGo
                        MusicLibrary.playMusic()
                End Select
            Case SoundPitlane
                Select Case MySettings.SoundPitlane
                    Case "Default"
                        MusicLibrary.stopPlay()
                        My.Computer.Audio.Play(My.Resources.SoundPitlane, AudioPlayMode.Background)
                    Case "None"
                    Case Else
                        My.Computer.Audio.Stop()
                        MusicLibrary.filename = MySettings.SoundPitlane
                        MusicLibrary.playMusic()
                End Select
            Case SoundPitStop
                Select Case MySettings.SoundPitStop
                    Case "Default"
                        MusicLibrary.stopPlay()
                        My.Computer.Audio.Play(My.Resources.SoundPitStop, AudioPlayMode.Background)
                    Case "Speech"
                        synth.SpeakAsync(drivername & ". You are running out of fuel. Pit on your next lap.")
                    Case "None"
                    Case Else
                        My.Computer.Audio.Stop()
                        MusicLibrary.filename = MySettings.SoundPitStop
                        MusicLibrary.playMusic()
                End Select
            Case SoundRaceExit
                Select Case MySettings.SoundRaceExit
                    Case "Default"
                        MusicLibrary.stopPlay()
                        My.Computer.Audio.Play(My.Resources.SoundRaceExit, AudioPlayMode.Background)
                    Case "None"
                    Case Else
                        My.Computer.Audio.Stop()
                        MusicLibrary.filename = MySettings.SoundRaceExit
                        MusicLibrary.playMusic()
                End Select
            Case SoundWinner
                Select Case MySettings.SoundWinner
                    Case "Default"
                        MusicLibrary.stopPlay()
                        My.Computer.Audio.Play(My.Resources.SoundWinner, AudioPlayMode.Background)
                    Case "None"
                    Case Else
                        My.Computer.Audio.Stop()
                        MusicLibrary.filename = MySettings.SoundWinner
                        MusicLibrary.playMusic()
                End Select
            Case SoundQlyFinish
                Select Case MySettings.SoundQlyFinish
                    Case "Default"
                        MusicLibrary.stopPlay()
                        My.Computer.Audio.Play(My.Resources.SoundQlyFinish, AudioPlayMode.Background)
                    Case "None"
                    Case Else
                        My.Computer.Audio.Stop()
                        MusicLibrary.filename = MySettings.SoundQlyFinish
                        MusicLibrary.playMusic()
                End Select
        End Select
        ' Reached for "None" settings and for SoundGo, which has no branch above, so both still
        ' reset the timer and become LastSound. A priority sound set to "None" then blocks
        ' nothing, because IsSoundPlaying returns False for "None".
        LastSoundTime = Now
        LastSound = sound
    End Sub


    ''' <summary>
    ''' Indexes 1 to 16 are used and index 0 is not, so each array needs at least 17 elements; outp
    ''' is written in place. factor is a percentage that sets the top of the curve.
    ''' </summary>
    Sub CalculateProfile(ByVal inp() As Integer, ByRef outp() As Integer,
     ByVal factor As Integer)
        ' Input is a set of throttle values representing the profile for the whole track
        ' We create a curve through the whole set to smooth if for noise.
        Dim Hi As Integer
        Dim Lo As Integer
        Dim ScaledHi As Decimal
        Dim ScaledLo As Decimal
        Dim i As Integer
        Dim value As Decimal


        ' Lo and Hi become the minimum and maximum of the 16 inputs.
        Lo = inp(1)
        Hi = inp(1)
        For i = 2 To 16
            Lo = Math.Min(Lo, inp(i))
            Hi = Math.Max(Hi, inp(i))
        Next
        ScaledHi = Hi * factor / 100.0
        ScaledLo = Lo * factor / 100.0

        For i = 1 To 16
            ' A flat profile gives every point ScaledHi; for example, all inputs of 50 with factor
            ' 80 give 40.
            If Hi - Lo <= 0 Then
                outp(i) = ScaledHi
            Else
                ' value places the point between 0 and 1. Averaging value with its square root
                ' gives a figure at or above value, which lifts the middle of the range, and the
                ' curve runs from Lo up to ScaledHi. Example: Lo 20, Hi 100, factor 80, input 60
                ' gives value 0.5 and a curve factor of about 0.6036; 0.6036 × 60 + 20 = 56.2,
                ' stored as 56.
                value = (inp(i) - Lo) / (Hi - Lo)
                outp(i) = ((value + Math.Sqrt(value)) / 2 * (ScaledHi - Lo) + Lo)
                ' Capping at the input means smoothing never raises a point. With factor 100 the
                ' curve is never below the input, so every output equals its input.
                outp(i) = Math.Min(outp(i), inp(i))
            End If
        Next
    End Sub
End Module
