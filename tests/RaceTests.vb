''' <summary>
''' The racing jobs that ride on the car data: the trace file, fuel, pit stops by lane change,
''' sounds and the Throttles window, each through the main window connected to the powerbase
''' stand-in as PowerbaseTests connects it.
''' </summary>
Partial Public Class PowerbaseTests

    ''' <summary>
    ''' Gives a car the tank and burn rate its database row would, and restarts qualifying so the
    ''' tank is filled to start (a percentage) as a race start fills it.
    ''' </summary>
    Private Sub RaceTank(ByVal id As Integer, ByVal tank As Integer, ByVal rate As Long, Optional ByVal start As Integer = 100)
        Ui(Sub()
               Cars(id).FuelTankSize = tank
               Cars(id).FuelBurnRate = rate
               Cars(id).StartFuel = start
               Race.StartRace(RaceControl.RaceModes.Qualify)
           End Sub)
    End Sub

    <Fact>
    Public Sub TheTraceFileChosenGetsTheSerialTraffic()
        Connect(Nothing, "car 1 lap 1000 throttle 40")
        Dim trace As String = Path.Combine(dir, "trace.txt")
        ' the menu asks for the file in Mono's save dialog: type the name, press Save
        main.Click(form.TraceMenuItem)
        Dim ask As Windows.Forms.Form = main.WaitForForm(Of Windows.Forms.Form)(Function(f) f.Text = "Save trace file as...")
        Ui(Sub()
               Dim all As New List(Of Windows.Forms.Control)
               Dim walk As Action(Of Windows.Forms.Control) = Sub(c)
                                                                   all.Add(c)
                                                                   For Each k As Windows.Forms.Control In c.Controls : walk(k) : Next
                                                               End Sub
               walk(ask)
               all.OfType(Of Windows.Forms.ComboBox)().First(Function(c) c.Text.StartsWith("Trace ")).Text = trace
               all.OfType(Of Windows.Forms.Button)().First(Function(b) b.Text = "Save").PerformClick()
           End Sub)
        WaitFor(Function() Ui(Function() form.TraceMenuItem.Checked))
        ' a restart of qualifying re-enables each car; then a lap is timed
        Ui(Sub() form.ResetMenuItem.PerformClick())
        WaitFor(Function() Ui(Function() Cars(1).LapCount >= 1), 60)
        Ui(Sub() form.TraceMenuItem.PerformClick())
        Assert.False(Ui(Function() form.TraceMenuItem.Checked))
        Dim lines As String() = File.ReadAllLines(trace)
        Assert.Contains(lines, Function(l) l.StartsWith("SF->>: A2# 01# 02# "))
        Assert.Contains("SF<<-: Enable car, ID = 1: B1 0E 00 ", lines)
        Assert.Contains(lines, Function(l) l.StartsWith("EVENT: lap, ID = 1, CLOCK = "))
    End Sub

    <Fact>
    Public Sub FuelBurnsByThrottleAndTheUnitsPowerFollowsItTillEmptyDisablesTheCar()
        Connect(Sub(s)
                    s.FuelLoadEnabled = True
                    s.FuelModel = 0 ' power
                    s.Fuel75 = 100 : s.Fuel50 = 88 : s.Fuel25 = 75 : s.Fuel0 = 50
                    s.DisableOnEmpty = 2
                End Sub, "car 1 lap 1000 throttle 40", "car 2 lap 1000 throttle 20")
        RaceTank(2, 10, 1000)
        RaceTank(1, 10, 500)
        ' Each status frame burns speed% / rate: 63/500 for car 1, 32/1000 for car 2.
        WaitFor(Function() Ui(Function() Cars(2).Fuel <= 9.2D), 60)
        Dim used As Decimal() = Ui(Function() New Decimal() {10 - Cars(1).Fuel, 10 - Cars(2).Fuel})
        Assert.InRange(used(0) / used(1), 3.6D, 4.3D)
        ' a line crossing sends the power of the tank's quarter
        WaitFor(Function() Said("SF <- disable car 1") = 1, 60)
        Assert.True(Ui(Function() Cars(1).FuelEmpty AndAlso Cars(1).Fuel = 0))
        For Each p As Integer In {88, 75, 50}
            Assert.Equal(1, Said("SF <- throttle settings car 1: power " & p & "%"))
        Next
    End Sub

    <Fact>
    Public Sub StoppingWithLaneChangeHeldIsAPitStopThatRefuels()
        Connect(Sub(s)
                    s.FuelLoadEnabled = True
                    s.RefuelTime = 0.5D ' five frames stopped
                    s.RefuelRate = 5 ' half a unit a frame
                End Sub, "car 1 lap 1000 throttle 40")
        RaceTank(1, 10, 5000, 30)
        unit.StandardInput.WriteLine("car 1 pit 8")
        WaitFor(Function() Ui(Function() Cars(1).Pitlane), 60)
        Assert.Equal(1, Ui(Function() Cars(1).PitlaneCount))
        WaitFor(Function() Ui(Function() Cars(1).Fuel = 10 AndAlso Cars(1).FuelFull), 60)
        Assert.Equal(1, Ui(Function() Cars(1).PitlaneCount))
    End Sub

    <Fact>
    Public Sub RaceEventsPlayTheSoundChosenForThem()
        Dim wav As String = Path.Combine(dir, "best.wav")
        Dim printed As New StringWriter, was As TextWriter = Console.Out
        Console.SetOut(TextWriter.Synchronized(printed))
        Try
            Connect(Sub(s)
                        File.WriteAllText(wav, "RIFF0000WAVE")
                        s.FuelLoadEnabled = True
                        s.SoundFantastic = wav
                        s.SoundLap = "None"
                        s.SoundPitStop = "Speech"
                    End Sub, "car 1 lap 800 throttle 40", "car 2 lap 1000 throttle 30")
            ' car 1 runs low (a quarter tank) at once
            RaceTank(1, 10, 2000, 26)
            WaitFor(Function() Ui(Function() Cars(1).FuelLow), 60)
            ' A priority sound holds lap sounds back while it plays, one of an earlier test too;
            ' the low-fuel call ends that, so car 1 now sets a best lap and leads: car 2's are
            ' plain laps.
            unit.StandardInput.WriteLine("car 1 lap 700 throttle 40")
            Dim laps As Integer() = Ui(Function() New Integer() {Cars(1).LapCount, Cars(2).LapCount})
            WaitFor(Function() Ui(Function() Cars(1).LapCount >= laps(0) + 2 AndAlso Cars(2).LapCount >= laps(1) + 2), 60)
        Finally
            Console.SetOut(was)
        End Try
        Dim lines As String() = printed.ToString().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Contains(lines, Function(l) l.Trim() = "sound: " & wav)
        Assert.Contains(lines, Function(l) l.Trim() = "speech: Car 1. You are running out of fuel. Pit on your next lap.")
        ' None plays nothing, not a file called None
        Assert.DoesNotContain(lines, Function(l) l.StartsWith("sound:") AndAlso l.Trim() <> "sound: " & wav)
    End Sub

    <Fact>
    Public Sub TheThrottlesWindowLightsABrakingOrLaneChangingCarsLamps()
        Connect(Nothing, "car 1 lap 1000 throttle 40")
        Ui(Sub() form.ThrottlesMenuItem.PerformClick())
        ' throttle 40 of 63 is 63%, shown as 5.67 of 9
        WaitFor(Function() Ui(Function() Math.Abs(Cars(1).ThrottleControl.Value - 5.67) < 0.01), 60)
        unit.StandardInput.WriteLine("car 1 brake 2")
        WaitFor(Function() Ui(Function() Cars(1).BrakeControl.Value = 1), 60)
        Assert.Equal(0, Ui(Function() Cars(1).LChangeControl.Value))
        WaitFor(Function() Ui(Function() Cars(1).BrakeControl.Value = 0), 60)
        unit.StandardInput.WriteLine("car 1 pit 2")
        WaitFor(Function() Ui(Function() Cars(1).LChangeControl.Value = 1), 60)
        Assert.Equal(0, Ui(Function() Cars(1).BrakeControl.Value))
    End Sub

End Class
