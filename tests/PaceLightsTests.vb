''' <summary>
''' Exit, pace car recording and editing, the start lights on a light board, and the track call and
''' pit lane connection mends, on the PowerbaseTests fixture: the main window running and the
''' powerbase stand-in driven by its scenario. My.Forms is per thread, so the program's forms are
''' reached inside Ui calls.
''' </summary>
Partial Public Class PowerbaseTests

    <Fact>
    Public Sub ExitClosesTheMainWindowAndTheUnits()
        Connect(Nothing, "car 1 lap 1000 throttle 40")
        Assert.True(MainPB.IsOpen)
        main.Click(form.ExitMenuItem)
        ' the window closes and its close shuts the port
        WaitFor(Function() form.IsDisposed)
        Assert.False(MainPB.IsOpen)
    End Sub

    <Fact>
    Public Sub ARecordedPaceLapHoldsTheReportedThrottleAndTheEditorSavesCopiesAndDeletesIt()
        Assert.True(MainModule.TestDB(db))
        Connect(Sub(s) s.DBFile = db, "car 4 lap 1500 throttle 33")
        main.Click(form.RecordCarMenuItem)
        WaitFor(Function() Ui(Function() SSDConsole.My.MyProject.Forms.PaceCarRecord.Visible))
        ' the dialogs are closed whatever happens, or the modal one keeps this window's thread
        Try
            Ui(Sub()
                   With SSDConsole.My.MyProject.Forms.PaceCarRecord
                       .CarID.Value = 4
                       .Laps.Value = 1
                       .Description.Text = "Pace home"
                       .RecordBtn.PerformClick()
                   End With
               End Sub)
            ' one lap from the next crossing; the end saves it and opens the editor
            WaitFor(Function() Ui(Function() SSDConsole.My.MyProject.Forms.PaceCarEdit.Visible), 60)
            Dim id As Integer = Ui(Function() Cars(4).PCThrottle.dRowID)
            Assert.Equal("Pace home|1", MainWindow.Sql(db, "SELECT Name, Lap1Count = LapUserCount AND Lap1Count >= 10 FROM PaceThrottle WHERE ID = " & id & ";"))
            Assert.Equal("33|33|33", MainWindow.Sql(db, "SELECT DISTINCT Lap1, Lap2, LapUser FROM PaceThrottleValue WHERE PaceThrottleID = " & id & ";"))
            ' the editor opens on the recorded car and throttle
            Assert.Equal({4, id}, Ui(Function() New Integer() {CInt(SSDConsole.My.MyProject.Forms.PaceCarEdit.CarID.Value), Cars(4).PCThrottle.dRowID}))

            ' shift up and save rewrites the user lap; copy adds a row; delete (answered yes) drops it
            Ui(Sub()
                   SSDConsole.My.MyProject.Forms.PaceCarEdit.ShiftUpBtn.PerformClick()
                   SSDConsole.My.MyProject.Forms.PaceCarEdit.SaveBtn.PerformClick()
               End Sub)
            Assert.Equal("33|33|34", MainWindow.Sql(db, "SELECT DISTINCT Lap1, Lap2, LapUser FROM PaceThrottleValue WHERE PaceThrottleID = " & id & ";"))
            Ui(Sub() SSDConsole.My.MyProject.Forms.PaceCarEdit.CopyBtn.PerformClick())
            Assert.Equal("Pace home" & vbLf & "Copy of Pace home", MainWindow.Sql(db, "SELECT Name FROM PaceThrottle ORDER BY ID;"))
            Assert.Equal("34", MainWindow.Sql(db, "SELECT DISTINCT LapUser FROM PaceThrottleValue WHERE PaceThrottleID <> " & id & ";"))
            form.BeginInvoke(New Action(Sub() SSDConsole.My.MyProject.Forms.PaceCarEdit.DeleteBtn.PerformClick()))
            main.Answer("Yes")
            WaitFor(Function() MainWindow.Sql(db, "SELECT COUNT(*) FROM PaceThrottle;") = "1")
            Assert.Equal("Pace home", MainWindow.Sql(db, "SELECT Name FROM PaceThrottle WHERE ID = " & id & " AND (SELECT COUNT(*) FROM PaceThrottleValue WHERE PaceThrottleID <> " & id & ") = 0;"))
        Finally
            Ui(Sub()
                   SSDConsole.My.MyProject.Forms.PaceCarEdit.Close()
                   SSDConsole.My.MyProject.Forms.PaceCarRecord.Close()
               End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub TheStartLightsGoRedOneByOneThenGreenOnThePhidgetLedBoard()
        Connect(Sub(s)
                    s.LightIF = "Phidget LED"
                    s.Amber = 10 : s.Red1 = 11 : s.Red2 = 12 : s.Red3 = 13 : s.Red4 = 14 : s.Red5 = 15 : s.Green = 16
                End Sub, "car 1 lap 900 throttle 40")
        Dim was As TextWriter = Console.Out
        Dim board As New StringWriter, lights As TextWriter = TextWriter.Synchronized(board)
        Dim lamps As Func(Of String) = Function()
                                           SyncLock lights : Return board.ToString() : End SyncLock
                                       End Function
        ' the Phidget stand-in prints each lamp change on the test process's standard output
        Console.SetOut(lights)
        Try
            Ui(Sub() form.RaceStartMenuItem.PerformClick())
            WaitFor(Function() lamps().Contains("Phidget LED 16: 100"))
        Finally
            Console.SetOut(was)
        End Try
        Dim lines As List(Of String) = lamps().Split(ControlChars.Lf).Select(Function(l) l.Trim()).ToList()
        Dim order As Integer() = {11, 12, 13, 14, 15, 16}.Select(Function(n) lines.IndexOf("Phidget LED " & n & ": 100")).ToArray()
        Assert.True(order(0) >= 0 AndAlso order.SequenceEqual(order.OrderBy(Function(i) i)), String.Join(vbLf, lines))
        ' green comes with the reds off
        Assert.True(lines.IndexOf("Phidget LED 15: 0") > order(4), String.Join(vbLf, lines))
    End Sub

    <Fact>
    Public Sub ATrackCallStopsTheQualifyingClockFlashesTheLightsAndHoldsTheOrder()
        Connect(Nothing, "car 1 lap 1000 throttle 40", "car 2 lap 1200 throttle 45")
        WaitFor(Function() Ui(Function() Cars(1).LapCount >= 1 AndAlso Cars(2).LapCount >= 1 AndAlso form.LedCountdownClock.Enabled))
        unit.StandardInput.WriteLine("car 1 trackcall 4")
        WaitFor(Function() Ui(Function() Race.TrackCall))
        ' the caller leaves the held order; the clock stops with time left; the lights flash
        Assert.Equal({0, 1}, Ui(Function() New Integer() {Race.TrackCallPosition(Cars(1)), Race.TrackCallPosition(Cars(2))}))
        Assert.False(Ui(Function() form.LedCountdownClock.Enabled))
        Assert.True(Ui(Function() SSDConsole.My.MyProject.Forms.Lights.TrackCallTimer.Enabled))
        ' the call's end restarts the clock and ends the flashing
        WaitFor(Function() Not Ui(Function() Race.TrackCall))
        Assert.True(Ui(Function() form.LedCountdownClock.Enabled))
        Assert.False(Ui(Function() SSDConsole.My.MyProject.Forms.Lights.TrackCallTimer.Enabled))
    End Sub

    <Fact>
    Public Sub APitLaneUnitOpensOnlyWithTheStartFinishUnit()
        Connect(Nothing, "car 1 lap 1000 throttle 40")
        Dim good As String = MySettings.SFPort
        Ui(Sub()
               form.DisconnectMenuItem.PerformClick()
               MySettings.SFPort = Path.Combine(dir, "nothing")
               MySettings.PLPort = Path.Combine(dir, "pl")
               MySettings.PLType = 2
           End Sub)
        ' the failed open shows a message box; the pit lane unit must stay closed
        main.Click(form.ConnectMenuItem)
        main.Answer("OK")
        Assert.False(Ui(Function() MainPB.IsOpen OrElse PLPB.IsOpen))
        Ui(Sub() MySettings.SFPort = good)
        main.Click(form.ConnectMenuItem)
        WaitFor(Function() Ui(Function() MainPB.IsOpen AndAlso PLPB.IsOpen))
    End Sub

End Class
