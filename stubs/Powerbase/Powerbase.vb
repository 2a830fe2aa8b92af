' Stand-in for the track's powerbase units, written from the console's Powerbase class
' (src/PowerBase.vb): the start/finish unit ("SF") and the pit lane unit ("PL", a PitEntry /
' PitEntryExit unit, or a Pit-Pro once the console sends it light bytes). Each unit is the master
' of a pseudo-terminal whose slave PATH links to (see start-units.sh); it runs the cars from a
' scenario, sends the status frames and shadow RAM replies the console's ReadInput /
' ReadInputPLPro parse, and prints each command received and each lap reported.
' Usage: mono Powerbase.exe [--sf PATH] [--pl PATH] [SCENARIO]     (no SCENARIO: standard input)
' Scenario lines: [at SECONDS] COMMAND, # starts a comment. Commands: car N lap MS throttle T,
' car N stop, car N pit S, car N stall S, car N trackcall S, car N brake S, mode M, pitlane N.
Module Powerbase

    Class SimCar
        Public LapMs As Double, Throttle As Integer, Running As Boolean, Progress As Double, Crossings As Integer
        Public PitUntil, StallUntil, BrakeUntil, CallUntil As Long
        Public Disabled, PaceOn, PaceLC As Boolean, PaceSpeed As Integer
        Public Config As Byte, Map(15) As Byte
    End Class

    ' firmware characters of the shadow RAM: a PBPro unit, v2.0a
    Const Firmware As String = "20a"
    ' start-light time: race mode 5 turns to 4 after it
    Const StartLightMs As Integer = 4000

    Declare Function posix_openpt Lib "libc" (ByVal flags As Integer) As Integer
    Declare Function grantpt Lib "libc" (ByVal fd As Integer) As Integer
    Declare Function unlockpt Lib "libc" (ByVal fd As Integer) As Integer
    Declare Function ptsname Lib "libc" (ByVal fd As Integer) As IntPtr
    Declare Function symlink Lib "libc" (ByVal target As String, ByVal link As String) As Integer
    Declare Function ReadFd Lib "libc" Alias "read" (ByVal fd As Integer, ByVal buf As Byte(), ByVal count As IntPtr) As IntPtr
    Declare Function WriteFd Lib "libc" Alias "write" (ByVal fd As Integer, ByVal buf As Byte(), ByVal count As IntPtr) As IntPtr

    Private Sync As New Object
    Private Clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
    Private Cars(6) As SimCar
    Private Mode As Integer, Paused, EndPending, Endurance As Boolean, Limit As Integer, StartAt, RunMs As Long
    Private RamRequested, PitPro As Boolean, LastCommandAt As Long
    Private PitQueue As New List(Of Integer)
    Private SfOut, PlOut As Integer

    Sub Main(ByVal args As String())
        Dim scenario As IO.TextReader = Console.In
        For i As Integer = 1 To 6
            Cars(i) = New SimCar
        Next
        For i As Integer = 0 To args.Length - 1
            Select Case args(i)
                Case "--sf" : i += 1 : SfOut = OpenPort(args(i), "SF")
                Case "--pl" : i += 1 : PlOut = OpenPort(args(i), "PL")
                Case Else : scenario = New IO.StreamReader(args(i))
            End Select
        Next
        Dim t As New Threading.Thread(Sub() RunScenario(scenario)) With {.IsBackground = True}
        t.Start()
        ' one status frame every 100 ms of the unit's clock
        Dim last As Long = 0, due As Long = 100
        Do
            If due > Clock.ElapsedMilliseconds Then Threading.Thread.Sleep(CInt(due - Clock.ElapsedMilliseconds))
            Dim now As Long = Clock.ElapsedMilliseconds
            Tick(now, now - last)
            last = now
            due = (now \ 100 + 1) * 100
        Loop
    End Sub

    Sub Say(ByVal s As String)
        Console.Out.WriteLine(s)
        Console.Out.Flush()
    End Sub

    ' Makes a pseudo-terminal (non-blocking master: O_RDWR, O_NOCTTY, O_NONBLOCK), puts its slave in
    ' raw mode and links path to it. The kernel drops what the master wrote before the slave was
    ' opened, and at each new open, as a serial line drops what arrives while no one has the port
    ' open; the master's reads fail while the slave is closed.
    Function OpenPort(ByVal path As String, ByVal name As String) As Integer
        Dim fd As Integer = posix_openpt(&H902)
        If fd < 0 OrElse grantpt(fd) <> 0 OrElse unlockpt(fd) <> 0 Then Throw New IO.IOException("no pseudo-terminal for " & name)
        Dim slave As String = Runtime.InteropServices.Marshal.PtrToStringAnsi(ptsname(fd))
        Process.Start("stty", "-F " & slave & " raw -echo").WaitForExit()
        IO.File.Delete(path)
        symlink(slave, path)
        Dim t As New Threading.Thread(Sub() ReadPort(fd, name)) With {.IsBackground = True}
        t.Start()
        Return fd
    End Function

    ' What the other end does not take (a full buffer) is dropped, as on a serial line.
    Sub Send(ByVal port As Integer, ByVal data As List(Of Byte))
        If port = 0 OrElse data.Count = 0 Then Exit Sub
        WriteFd(port, data.ToArray(), New IntPtr(data.Count))
    End Sub

    Sub ReadPort(ByVal fd As Integer, ByVal name As String)
        Dim buf As New List(Of Byte), b(511) As Byte, n As Integer
        Do
            n = ReadFd(fd, b, New IntPtr(b.Length)).ToInt32()
            If n <= 0 Then Threading.Thread.Sleep(20) : Continue Do
            buf.AddRange(b.Take(n))
            SyncLock Sync
                If name = "PL" Then
                    For Each x As Byte In buf
                        PitProLights(x)
                    Next
                    buf.Clear()
                Else
                    ' B<id> commands are 3 bytes, C0 race parameters 6, C<id> throttle maps 19
                    Do While buf.Count > 0
                        n = If(buf(0) >> 4 = &HB, 3, If(buf(0) = &HC0, 6, If(buf(0) >> 4 = &HC, 19, 1)))
                        If buf.Count < n Then Exit Do
                        Dim c As Byte() = buf.GetRange(0, n).ToArray()
                        buf.RemoveRange(0, n)
                        SfCommand(c)
                        LastCommandAt = Clock.ElapsedMilliseconds
                    Loop
                End If
            End SyncLock
        Loop
    End Sub

    Function Bcd(ByVal b As Byte) As Integer
        Return (b >> 4) * 10 + (b And 15)
    End Function

    Function OnOff(ByVal b As Boolean) As String
        Return If(b, "on", "off")
    End Function

    Sub SfCommand(ByVal c As Byte())
        Dim id As Integer = c(0) And 15, a As Integer = If(c.Length > 2, c(2), 0)
        Dim car As SimCar = If(id >= 1 AndAlso id <= 6, Cars(id), Nothing)
        If c.Length = 1 Then
            Say("SF <- unknown byte " & c(0).ToString("X2"))
        ElseIf c(0) = &HC0 Then
            ' SetRaceMode writes the decimal digits as hex: laps as hundreds and the rest, minutes
            ' as tens and then the units times ten.
            Endurance = (c(1) = 1)
            Limit = If(Endurance, Bcd(c(4)) * 10 + Bcd(c(5)) \ 10, Bcd(c(4)) * 100 + Bcd(c(5)))
            Dim flags As String = ""
            Dim names As String() = {"false start check", "start power cut", "end power cut", "end power slow", "end last lap"}
            For i As Integer = 0 To 4
                If (c(3) >> i And 1) = 1 Then flags &= ", " & names(i)
            Next
            Say("SF <- race parameters: " & If(Endurance, Limit & " minutes endurance", Limit & " laps grand prix") & flags)
        ElseIf c.Length = 19 AndAlso car IsNot Nothing Then
            Array.Copy(c, 3, car.Map, 0, 16)
            Say("SF <- throttle map car " & id & ": " & String.Join(" ", c.Skip(3)))
        ElseIf c.Length = 3 AndAlso id = 0 Then
            Select Case c(1)
                Case 0
                    Endurance = (a = 1)
                    Say("SF <- race mode " & If(Endurance, "endurance", "grand prix"))
                    SetMode(0)
                Case 1 : Say("SF <- start race") : SetMode(5)
                Case 2 : Say("SF <- stop race") : SetMode(9)
                Case 3 : Say("SF <- pause race") : Paused = True
                Case 4 : Say("SF <- resume race") : Paused = False
                Case 8 : Say("SF <- track call type " & a)
                Case 10 : Say("SF <- shadow RAM request") : RamRequested = True
                Case 14, 15
                    ' firmware 1.7 and older: a car bit mask
                    Dim ids As String = ""
                    For i As Integer = 0 To 5
                        If (a >> i And 1) = 1 Then Cars(i + 1).Disabled = (c(1) = 14) : ids &= " " & (i + 1)
                    Next
                    Say("SF <- " & If(c(1) = 14, "disable", "enable") & " cars" & ids & " (mask)")
                Case 16 : Say("SF <- start type " & CType(a, StartType).ToString())
                Case Else : Say("SF <- unknown command B0 " & c(1).ToString("X2") & " " & a.ToString("X2"))
            End Select
        ElseIf c.Length = 3 AndAlso car IsNot Nothing Then
            Select Case c(1)
                Case 5
                    car.Config = a
                    Dim power As Integer() = {100, 50, 75, 88, 100, 100, 100, 100}
                    Dim brake As String() = {"normal", "active", "ignore button", "ignore button and zero power"}
                    Say("SF <- throttle settings car " & id & ": power " & power(a And 7) & "%, profile " & OnOff((a And 8) <> 0) & ", dynamic brake " & OnOff((a And 16) <> 0) & ", brake button " & brake(a >> 5 And 3))
                Case 11 : car.PaceOn = (a <> 0) : Say("SF <- pace car " & id & " " & OnOff(car.PaceOn))
                Case 12 : car.PaceLC = (a <> 0) : Say("SF <- pace car " & id & " lane change " & OnOff(car.PaceLC))
                Case 13 : car.PaceSpeed = a And 63 : Say("SF <- pace car " & id & " speed " & car.PaceSpeed)
                Case 14 : car.Disabled = (a = 1) : Say("SF <- " & If(car.Disabled, "disable", "enable") & " car " & id)
                Case 15
                    car.PaceSpeed = a And 63
                    car.PaceLC = (a And 64) <> 0
                    Say("SF <- pace car " & id & " speed " & car.PaceSpeed & " lane change " & OnOff(car.PaceLC))
                Case Else : Say("SF <- unknown command " & c(0).ToString("X2") & " " & c(1).ToString("X2") & " " & a.ToString("X2"))
            End Select
        Else
            Say("SF <- unknown command " & String.Join(" ", c.Select(Function(x) x.ToString("X2"))))
        End If
    End Sub

    Enum StartType
        Immediate = 0
        Standard = 1
        Random = 2
    End Enum

    ' Pit-Pro light byte: car in bits 0-2 (0 = main lights), lamps in bits 3-5, flash in bits 6-7
    Sub PitProLights(ByVal b As Byte)
        PitPro = True
        Dim flash As String = {"off", "slow", "medium", "fast"}(b >> 6)
        If (b And 7) = 0 Then
            Say("PL <- main lights: green " & OnOff((b And 16) <> 0) & ", red " & OnOff((b And 8) <> 0) & ", flash " & flash)
        Else
            Say("PL <- car " & (b And 7) & " lights: " & (b >> 5 And 1) & " " & (b >> 4 And 1) & " " & (b >> 3 And 1) & ", flash " & flash)
        End If
    End Sub

    Sub SetMode(ByVal m As Integer)
        If m = 5 Then
            ' start lights: the cars wait on the grid just behind the line
            StartAt = Clock.ElapsedMilliseconds
            RunMs = 0
            Paused = False
            EndPending = False
            For i As Integer = 1 To 6
                Cars(i).Crossings = 0
                Cars(i).Progress = 0.98
            Next
        End If
        If m <> Mode Then Say("SF -> race mode " & m)
        Mode = m
    End Sub

    Sub Tick(ByVal now As Long, ByVal dt As Long)
        Dim sf As New List(Of Byte), pl As New List(Of Byte)
        SyncLock Sync
            If Mode = 5 AndAlso now - StartAt >= StartLightMs Then SetMode(4)
            If EndPending Then
                EndPending = False
                SetMode(9)
            End If
            If Mode = 4 AndAlso Not Paused Then
                RunMs += dt
                If Endurance AndAlso Limit > 0 AndAlso RunMs >= Limit * 60000L Then SetMode(9)
            End If
            ' the shadow RAM goes out once the line has been quiet, so it holds a burst of settings
            If RamRequested AndAlso now - LastCommandAt >= 20 Then
                RamRequested = False
                sf.AddRange(ShadowRam())
                Say("SF -> shadow RAM, firmware " & Firmware)
            End If
            ' A2 01 02, race mode, jumper mask (no jumpers), six car records
            sf.AddRange(New Byte() {&HA2, 1, 2, Mode, 0})
            For id As Integer = 1 To 6
                sf.AddRange(CarRecord(id, now, dt))
            Next
            For Each id As Integer In PitQueue
                If PitPro Then
                    pl.Add(id)
                Else
                    ' a status frame whose record for the car holds a positive value
                    Dim f(40) As Byte
                    f(0) = &HA2 : f(1) = 1 : f(2) = 2
                    BitConverter.GetBytes(CInt(now)).CopyTo(f, 5 + (id - 1) * 6 + 1)
                    pl.AddRange(f)
                    ' then a frame without car records: A2 01 01, race mode, jumper mask, rank
                    pl.AddRange(New Byte() {&HA2, 1, 1, Mode, 0, 0})
                End If
                Say("PL -> car " & id & If(PitPro, " (Pit-Pro byte)", " (pit unit record)"))
            Next
            PitQueue.Clear()
        End SyncLock
        Send(SfOut, sf)
        Send(PlOut, pl)
    End Sub

    ' Record: byte 0 bit 1 track call flag; bytes 1-4 the clock at a line crossing; byte 5 the
    ' throttle in bits 0-5, lane-change button bit 6, brake bit 7.
    Function CarRecord(ByVal id As Integer, ByVal now As Long, ByVal dt As Long) As Byte()
        Dim c As SimCar = Cars(id), r(5) As Byte
        Dim held As Boolean = c.Disabled OrElse now < c.PitUntil OrElse now < c.StallUntil OrElse now < c.BrakeUntil
        Dim drive As Integer = If(held, 0, If(c.PaceOn, c.PaceSpeed, If(c.Running, c.Throttle, 0)))
        ' A pace car's lap follows its speed, scaled from the car's scenario lap (or 5 s at 32).
        Dim lap As Double = If(c.PaceOn AndAlso drive > 0, If(c.LapMs > 0 AndAlso c.Throttle > 0, c.LapMs * c.Throttle, 5000 * 32) / drive, c.LapMs)
        ' Pause and the start lights cut the track power: the cars stand, the controllers still read.
        If drive > 0 AndAlso lap > 0 AndAlso Not Paused AndAlso Mode <> 5 Then
            c.Progress += dt / lap
            If c.Progress >= 1 Then
                c.Progress = (c.Progress - 1) Mod 1
                Dim t As Integer = CInt(now - c.Progress * lap)
                BitConverter.GetBytes(t).CopyTo(r, 1)
                Say("SF -> car " & id & " crosses at " & t & " ms")
                If Mode = 4 Then
                    ' the first crossing after the start is lap 0
                    c.Crossings += 1
                    If Not Endurance AndAlso Limit > 0 AndAlso c.Crossings - 1 >= Limit Then EndPending = True
                End If
            End If
        End If
        r(0) = If(now < c.CallUntil, 2, 0)
        r(5) = (drive And 63) Or If(now < c.PitUntil, 64, 0) Or If(now < c.BrakeUntil, 128, 0)
        Return r
    End Function

    ' 53 CA and 191 bytes: firmware at 0-2, pace byte at 30+k, throttle config at 36+k, map at 94+16k
    Function ShadowRam() As Byte()
        Dim r(192) As Byte
        r(0) = &H53 : r(1) = &HCA
        For i As Integer = 0 To 2
            r(2 + i) = AscW(Firmware(i))
        Next
        For k As Integer = 0 To 5
            Dim c As SimCar = Cars(k + 1)
            r(2 + 30 + k) = (c.PaceSpeed And 63) Or If(c.PaceOn, 64, 0) Or If(c.PaceLC, 128, 0)
            r(2 + 36 + k) = c.Config
            Array.Copy(c.Map, 0, r, 2 + 94 + 16 * k, 16)
        Next
        Return r
    End Function

    Function Num(ByVal s As String) As Double
        Return Double.Parse(s, Globalization.CultureInfo.InvariantCulture)
    End Function

    Sub RunScenario(ByVal input As IO.TextReader)
        Dim line As String = input.ReadLine()
        While line IsNot Nothing
            Dim w As String() = line.Split("#"c)(0).Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If w.Length >= 2 AndAlso w(0) = "at" Then
                Dim due As Long = CLng(Num(w(1)) * 1000)
                While Clock.ElapsedMilliseconds < due
                    Threading.Thread.Sleep(CInt(Math.Min(100, due - Clock.ElapsedMilliseconds)))
                End While
                w = w.Skip(2).ToArray()
            End If
            If w.Length > 0 Then
                SyncLock Sync
                    Try
                        ScenarioCommand(w)
                        Say("scenario at " & (Clock.ElapsedMilliseconds / 1000).ToString("0.0", Globalization.CultureInfo.InvariantCulture) & " s: " & String.Join(" ", w))
                    Catch ex As Exception
                        Say("scenario: cannot read """ & line & """")
                    End Try
                End SyncLock
            End If
            line = input.ReadLine()
        End While
    End Sub

    Sub ScenarioCommand(ByVal w As String())
        Dim now As Long = Clock.ElapsedMilliseconds
        Select Case w(0)
            Case "car"
                Dim c As SimCar = Cars(CInt(w(1)))
                Dim until As Long = If(w.Length > 3, now + CLng(Num(w(3)) * 1000), 0)
                Select Case w(2)
                    Case "lap"
                        If w(4) <> "throttle" Then Throw New FormatException()
                        c.LapMs = Num(w(3))
                        c.Throttle = CInt(w(5)) And 63
                        c.Running = True
                    Case "stop" : c.Running = False
                    Case "pit" : c.PitUntil = until
                    Case "stall" : c.StallUntil = until
                    Case "trackcall" : c.CallUntil = until
                    Case "brake" : c.BrakeUntil = until
                    Case Else : Throw New FormatException()
                End Select
            Case "mode" : SetMode(CInt(w(1)))
            Case "pitlane"
                If CInt(w(1)) < 1 OrElse CInt(w(1)) > 6 Then Throw New FormatException()
                PitQueue.Add(CInt(w(1)))
            Case Else : Throw New FormatException()
        End Select
    End Sub

End Module
