''' <summary>
''' The serial protocol the racing jobs rest on: the console's Powerbase and RaceControl joined as
''' Sub Main joins them, the main window running, and the powerbase stand-in (stubs/Powerbase) on
''' the two pseudo-terminals it makes, its scenario written line by line to its standard input.
''' Mono's SerialPort opens a pty only with stubs/Powerbase/ptyshim.c preloaded.
''' </summary>
Partial Public Class PowerbaseTests
    Inherits ConsoleWindow

    Private ReadOnly heard As New List(Of String)
    Private unit As Process

    Public Overrides Sub Dispose()
        If unit IsNot Nothing AndAlso Not unit.HasExited Then unit.Kill()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Starts the units and the main window with the port settings a user picks, then connects.
    ''' </summary>
    Private Sub Connect(ByVal settings As Action(Of RegistrySettings), ByVal ParamArray scenario As String())
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "stubs", "Powerbase", "Powerbase.vbproj"))
            root = Path.GetDirectoryName(root)
        Loop
        Dim exe As String = Directory.GetFiles(Path.Combine(root, "stubs", "Powerbase", "bin"), "Powerbase.exe", SearchOption.AllDirectories)(0)
        unit = Launch("mono", String.Format("""{0}"" --sf {1}/sf --pl {1}/pl", exe, dir))
        Do Until File.Exists(Path.Combine(dir, "sf")) AndAlso File.Exists(Path.Combine(dir, "pl"))
            Threading.Thread.Sleep(50)
        Loop
        For Each line As String In scenario
            unit.StandardInput.WriteLine(line)
        Next

        main.Start(Sub(s)
                       With s
                           .SFPort = Path.Combine(dir, "sf")
                           .FuelLoadEnabled = False
                           .DynamicBrake = True
                           .AutoTrackCallEnabled = False
                           .RaceType = RaceControl.RaceTypes.TypeGRP
                           .RaceLimit = 50
                           .QualifyTime = 5
                       End With
                       If settings IsNot Nothing Then settings(s)
                   End Sub)
        form = main.Form
        ' A port that does not open (no pty shim preloaded) shows a message box and times out here.
        main.Click(form.ConnectMenuItem)
        WaitFor(Function() Ui(Function() form.Text).Contains("Connected to PBPro v2.0a"))
    End Sub

    Private Function Launch(ByVal file As String, ByVal args As String) As Process
        Dim p As New Process With {.StartInfo = New ProcessStartInfo(file, args) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}}
        AddHandler p.OutputDataReceived, Sub(s, e)
                                             If e.Data IsNot Nothing Then SyncLock heard : heard.Add(e.Data) : End SyncLock
                                         End Sub
        p.Start()
        p.BeginOutputReadLine()
        Return p
    End Function

    ''' <summary>
    ''' How many lines of the stand-in's output contain the text.
    ''' </summary>
    Private Function Said(ByVal text As String) As Integer
        SyncLock heard
            Return heard.FindAll(Function(l) l.Contains(text)).Count
        End SyncLock
    End Function

    Private Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > until Then
                SyncLock heard
                    Assert.True(False, "timed out; the stand-in said:" & vbLf & String.Join(vbLf, heard))
                End SyncLock
            End If
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    <Fact>
    Public Sub ConnectReadsTheSettingsBackAndQualifyingRanksByBestLap()
        Connect(Nothing, "car 1 lap 1300 throttle 40", "car 2 lap 1100 throttle 45")
        WaitFor(Function() Ui(Function() Cars(1).LapCount >= 2 AndAlso Cars(2).LapCount >= 2))
        ' Line crossings carry the unit's clock, so lap times are exact; record k is car k+1.
        Assert.Equal({1300L, 1100L}, Ui(Function() New Long() {Cars(1).BestLapTime, Cars(2).BestLapTime}))
        Assert.Equal(1, Ui(Function() Race.RacePosition(Cars(2))))
        ' The shadow RAM reply holds the throttle settings sent, so the check re-sends none.
        Assert.True(MainPB.PBPro)
        Assert.Equal(1, Said("SF <- throttle settings car 1: power 100%, profile off, dynamic brake on"))
    End Sub

    <Fact>
    Public Sub ARaceRunsAfterTheStartLightsAndEndsWhenTheLeaderCompletesTheLimit()
        Connect(Sub(s) s.RaceLimit = 3, "car 1 lap 900 throttle 40", "car 2 lap 1200 throttle 45")
        Ui(Sub() form.RaceStartMenuItem.PerformClick())
        WaitFor(Function() Ui(Function() Race.RaceMode) = RaceControl.RaceModes.RaceStart)
        WaitFor(Function() Ui(Function() Race.RaceMode) = RaceControl.RaceModes.RaceRun)
        WaitFor(Function() Ui(Function() Race.RaceMode) = RaceControl.RaceModes.RaceEnd)
        Assert.Equal({3, 2}, Ui(Function() New Integer() {Cars(1).LapCount, Cars(2).LapCount}))
        Assert.Equal(1, Ui(Function() Race.RacePosition(Cars(1))))
        ' the end asks whether to save; this answers no
        Dim ask As Windows.Forms.Form = Nothing
        WaitFor(Function()
                    For Each f As Windows.Forms.Form In Ui(Function() Windows.Forms.Application.OpenForms.OfType(Of Windows.Forms.Form)().ToArray())
                        If f.Text = "Save Results" Then ask = f
                    Next
                    Return ask IsNot Nothing
                End Function)
        Ui(Sub() ask.Close())
    End Sub

    <Fact>
    Public Sub AStuckCarPausesTheRaceUntilItMoves()
        Connect(Sub(s)
                    s.AutoTrackCallEnabled = True
                    s.AutoTrackCallTime = 1
                    s.TrackCallBit = True
                End Sub, "car 1 lap 900 throttle 40", "car 2 lap 1000 throttle 45")
        Ui(Sub() form.RaceStartMenuItem.PerformClick())
        WaitFor(Function() Ui(Function() Race.RaceMode = RaceControl.RaceModes.RaceRun AndAlso Cars(2).LapCount >= 1))
        unit.StandardInput.WriteLine("car 2 stall 3")
        WaitFor(Function() Said("SF <- pause race") = 1)
        Assert.True(Ui(Function() Race.TrackCall))
        WaitFor(Function() Said("SF <- resume race") = 1)
        Assert.False(Ui(Function() Race.TrackCall))
    End Sub

    <Fact>
    Public Sub APassUnderACarsTrackCallFlagGivesAPenalty()
        Connect(Nothing, "car 1 lap 1000 throttle 40", "car 2 lap 1200 throttle 45")
        Ui(Sub() form.RaceStartMenuItem.PerformClick())
        WaitFor(Function() Ui(Function() Race.RaceMode = RaceControl.RaceModes.RaceRun AndAlso Cars(2).LapCount >= 1))
        unit.StandardInput.WriteLine("car 1 trackcall 15")
        WaitFor(Function() Ui(Function() Race.TrackCall))
        ' the held order is taken as each car crosses the line; then car 2, behind, takes the lead
        Dim laps As Integer() = Ui(Function() New Integer() {Cars(1).LapCount, Cars(2).LapCount})
        WaitFor(Function() Ui(Function() Cars(1).LapCount > laps(0) AndAlso Cars(2).LapCount > laps(1)))
        unit.StandardInput.WriteLine("car 1 lap 3000 throttle 20")
        unit.StandardInput.WriteLine("car 2 lap 500 throttle 60")
        WaitFor(Function() Ui(Function() Race.RacePosition(Cars(2)) = 1))
        WaitFor(Function() Ui(Function() Cars(2).PenaltyCount) = 1)
        Assert.Equal(0, Ui(Function() Cars(1).PenaltyCount))
        Assert.True(Ui(Function() Race.TrackCall))
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub ThePitLaneUnitTakesACarInAndOut(ByVal pitPro As Boolean)
        Connect(Sub(s)
                    s.PLPort = Path.Combine(dir, "pl")
                    s.PLType = 2 ' PitEntryExit
                    s.PLPro = pitPro
                End Sub, "car 2 lap 1000 throttle 45")
        WaitFor(Function() Ui(Function() Cars(2).LapCount >= 1))
        ' a Pit-Pro gets the fuel lamps and reports by single bytes
        If pitPro Then WaitFor(Function() Said("PL <- car 2 lights: 1 1 1, flash off") = 1)
        ' stopped, so no line crossing ends the pit stay
        unit.StandardInput.WriteLine("car 2 stop")
        unit.StandardInput.WriteLine("pitlane 2")
        WaitFor(Function() Ui(Function() Cars(2).Pitlane))
        unit.StandardInput.WriteLine("pitlane 2")
        WaitFor(Function() Not Ui(Function() Cars(2).Pitlane))
        Assert.Equal(2, Said(If(pitPro, "PL -> car 2 (Pit-Pro byte)", "PL -> car 2 (pit unit record)")))
    End Sub

    <Fact>
    Public Sub APaceCarIsSpedUpTowardItsTargetLapTime()
        Connect(Nothing, "car 3 lap 1000 throttle 30")
        ' at speed 28 the stand-in's car laps in 1071 ms, more than 5% over the 1000 ms target
        Ui(Sub()
               Cars(3).PaceCar = True
               Cars(3).PCStartThrottle = 28
               Cars(3).PCTargetLapTime = 1000
               Race.StartRace(RaceControl.RaceModes.Qualify)
           End Sub)
        WaitFor(Function() Said("SF <- pace car 3 speed 29") = 1)
        Assert.Equal(1, Said("SF <- pace car 3 on"))
        ' a whole lap at the new speed comes within 5% of the target
        Dim n As Integer = Ui(Function() Cars(3).LapCount)
        WaitFor(Function() Ui(Function() Cars(3).LapCount >= n + 2))
        Assert.InRange(Ui(Function() Cars(3).LapTime(Cars(3).LapCount)), 950L, 1050L)
    End Sub

End Class
