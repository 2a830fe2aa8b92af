''' <summary>
''' The RaceControl class tracks the state of one race or qualifying session. It turns queued
''' powerbase messages into standings, sounds, lights, clock changes and saved results.
''' </summary>
Public Class RaceControl
    ''' <summary>
    ''' These five parameterless delegates are passed to BeginInvoke. Each *DataReceived handler
    ''' uses one to queue itself again on the MainForm UI thread when it is called from another
    ''' thread.
    ''' </summary>
    Public Delegate Sub CarDataReceivedInvoker()
    Public Delegate Sub EEPROMDataReceivedInvoker()
    Public Delegate Sub PitDataReceivedInvoker()
    Public Delegate Sub RaceDataReceivedInvoker()
    Public Delegate Sub TrackCallDataReceivedInvoker()
    Public Enum RaceTypes
        TypeGRP = 1
        TypeEND = 2
    End Enum
    Public Enum RaceModes
        Qualify = 0
        RaceStart = 5
        RaceRun = 4
        RaceEnd = 9
    End Enum
    Private FalseStartPenalty As Integer
    Private TrackCallPenalty As Integer
    ''' <summary>
    ''' Each queue is filled elsewhere. Its matching handler below (CarDataReceived,
    ''' RaceDataReceived, PitDataReceived, TrackCallDataReceived, EEPROMDataReceived) takes one item
    ''' per call and casts it to its own data type.
    ''' </summary>
    Public CarDataQueue As ProducerConsumer
    Public RaceDataQueue As ProducerConsumer
    Public EEPROMDataQueue As ProducerConsumer
    Public PitDataQueue As ProducerConsumer
    Public TrackCallDataQueue As ProducerConsumer
    ''' <summary>
    ''' pCarsActive holds the cars that have sent data since the last StartRace. pCarsOrder is
    ''' rebuilt from it in standings order on every UpdateRace. pCarsTrackCallOrder is the running
    ''' order captured when a track call starts.
    ''' </summary>
    Private pCarsActive As CarCollection
    Private pCarsOrder As CarCollection
    Private pCarsTrackCallOrder As CarCollection
    ''' <summary>
    ''' This array is indexed by car ID, so slots 1 to 6 are used and slot 0 is not. It is filled
    ''' when qualifying ends and read by AddCar as each car's start position. It is 0 for a car
    ''' until a qualifying session has ended.
    ''' </summary>
    Private pQualifyPosition(6) As Integer
    Private pRaceType As RaceTypes
    Private pRaceDuration As Integer
    Private pQualifyDuration As Integer
    Private pRaceMode As RaceModes
    Private pRaceStartTime As Date
    Private pTrackCall As Boolean
    Private pConn As OleDb.OleDbConnection
    Private pAutoTrackCall As Boolean
    Public Sub New()
        pCarsActive = New CarCollection
        pCarsOrder = New CarCollection
        pCarsTrackCallOrder = New CarCollection
        pRaceType = RaceTypes.TypeGRP
        ' Starting in RaceEnd makes RaceActive False for every car until CreateRace or StartRace
        ' changes the mode. The other defaults describe a 10-lap group race, while
        ' pQualifyDuration stays 0 until CreateRace sets it.
        pRaceMode = RaceModes.RaceEnd
        pRaceDuration = 10
        pTrackCall = False
        FalseStartPenalty = 2
        TrackCallPenalty = 2
        CarDataQueue = New ProducerConsumer
        RaceDataQueue = New ProducerConsumer
        PitDataQueue = New ProducerConsumer
        TrackCallDataQueue = New ProducerConsumer
        EEPROMDataQueue = New ProducerConsumer
    End Sub
    Public ReadOnly Property RaceType() As RaceTypes
        Get
            Return pRaceType
        End Get
    End Property
    Public ReadOnly Property RaceMode() As RaceModes
        Get
            Return pRaceMode
        End Get
    End Property
    Public ReadOnly Property RaceDuration() As Integer
        Get
            Return pRaceDuration
        End Get
    End Property
    Public ReadOnly Property QualifyDuration() As Integer
        Get
            Return pQualifyDuration
        End Get
    End Property
    Public ReadOnly Property RaceStartTime() As Date
        Get
            Return pRaceStartTime
        End Get
    End Property
    Public ReadOnly Property RaceLeader() As Car
        Get
            ' The leader is the first entry of the last computed order, so it is only as current
            ' as the latest UpdateRace. It is Nothing before any car has been added.
            If pCarsOrder.Count > 0 Then
                Return pCarsOrder.Item(0)
            Else
                Return Nothing
            End If
        End Get
    End Property
    Default Public ReadOnly Property RaceActive(ByVal c As Car) As Boolean
        Get
            Dim frm As MainForm = CType(Application.OpenForms("MainForm"), MainForm)
            ' While racing or qualifying, a car with empty fuel is inactive. In RaceEnd every car
            ' is inactive. In any other mode none of the cases match.
            Select Case RaceMode
                Case RaceModes.RaceStart, RaceModes.RaceRun
                    If c.FuelEmpty = True Then
                        Return False
                    End If
                    If Race.RaceType = RaceTypes.TypeGRP Then
                        ' Equality, not >=, ends a car's race. With RaceDuration 10 a car stops
                        ' being active exactly when its tenth lap is counted.
                        If c.LapCount = RaceDuration Then
                            Return False
                        End If
                    End If
                    Return True
                Case RaceModes.RaceEnd
                    Return False
                Case RaceModes.Qualify
                    If c.FuelEmpty = True Then
                        Return False
                    End If
                    ' Off the UI thread the clock control is not read and True is returned. On the
                    ' UI thread qualifying activity follows the countdown clock, so stopping the
                    ' clock for a track call or at the end of time makes every car inactive.
                    If frm.InvokeRequired = True Then
                        Return True
                    Else
                        Return MainForm.LedCountdownClock.Enabled
                    End If
            End Select
        End Get
    End Property
    Public ReadOnly Property RacePosition(ByVal c As Car) As Integer
        Get
            ' The position is 1-based and counted through pCarsOrder, matching cars by ID. The
            ' third car in the list returns 3, and a car that is not in the order returns 0.
            If pCarsOrder.Contains(c) = True Then
                ' return value
                Dim cx As Car
                Dim x As Integer = 0
                For Each cx In pCarsOrder
                    x += 1
                    If cx.ID = c.ID Then
                        Return x
                    End If
                Next
                Return x
            Else
                Return 0
            End If
        End Get
    End Property
    Public ReadOnly Property TrackCallPosition(ByVal c As Car) As Integer
        Get
            ' This uses the same 1-based counting as RacePosition, but over the track call
            ' snapshot. LineCrossing compares the two values to detect passing under a track call.
            If pCarsTrackCallOrder.Contains(c) = True Then
                ' return value
                Dim cx As Car
                Dim x As Integer = 0
                For Each cx In pCarsTrackCallOrder
                    x += 1
                    If cx.ID = c.ID Then
                        Return x
                    End If
                Next
                Return x
            Else
                Return 0
            End If
        End Get
    End Property
    Public ReadOnly Property RaceOrder() As CarCollection
        Get
            Return pCarsOrder
        End Get
    End Property
    Public ReadOnly Property AutoTrackCall() As Boolean
        Get
            Return pAutoTrackCall
        End Get
    End Property
    Public Property TrackCall() As Boolean
        Get
            Return pTrackCall
        End Get
        Set(ByVal value As Boolean)
            ' Only a real change acts. Setting the current value again does not restart the lights
            ' or rebuild the snapshot.
            If value <> pTrackCall Then
                pTrackCall = value
                If pTrackCall Then
                    ' Trackcall on
                    ' stop the clock if its running
                    If MainForm.LedCountdownClock.Visible = True Then
                        ' The clock is paused only when it is shown and still has time left, so a
                        ' hidden or expired clock is left alone. The Else branch re-enables it
                        ' under the same conditions.
                        If MainForm.LedCountdownClock.Time.TotalSeconds > 0 Then
                            MainForm.LedCountdownClock.Enabled = False
                        End If
                    End If
                    Lights.StartTrackCall()
                    pCarsTrackCallOrder.Clear()
                    Dim c As Car
                    ' This captures the running order at the moment of the call and leaves out
                    ' cars in the pit lane. Such cars are added later by PitExit or by their next
                    ' LineCrossing.
                    For Each c In pCarsOrder
                        If c.Pitlane = False Then
                            pCarsTrackCallOrder.Add(c)
                        End If
                    Next
                Else
                    ' Trackcall off
                    ' start the clock if its running
                    If MainForm.LedCountdownClock.Visible = True Then
                        If MainForm.LedCountdownClock.Time.TotalSeconds > 0 Then
                            MainForm.LedCountdownClock.Enabled = True
                        End If
                    End If
                    Lights.EndTrackCall()
                    ' Emptying the snapshot means no car is checked for track call penalties until
                    ' the next call.
                    pCarsTrackCallOrder.Clear()
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' This sets up a new event and sends its type, length and the configured setting bits to the
    ''' powerbase. It leaves the mode at Qualify. Cars are not reset here; StartRace does that.
    ''' </summary>
    Public Sub CreateRace(ByVal type As RaceTypes, ByVal raceLimit As Integer, ByVal qualifyLimit As Integer)
        pRaceType = type
        pRaceDuration = raceLimit
        pQualifyDuration = qualifyLimit
        pRaceMode = RaceModes.Qualify
        ' The field is assigned directly, bypassing the TrackCall setter, so no lights or clock
        ' changes happen here.
        pTrackCall = False
        MainPB.SetRaceMode(RaceType, RaceDuration, MySettings.FalseStartBit, MySettings.PowerStartBit, MySettings.PowerEndBit, MySettings.PowerSlowBit, MySettings.LastLapBit)
    End Sub
    Public Sub StartRace(ByVal newRaceMode As RaceModes)
        Dim c As Car
        ' Any mode other than Qualify is treated as a race start, so passing RaceRun or RaceEnd
        ' still gives RaceStart.
        If newRaceMode = RaceModes.Qualify Then
            pRaceMode = RaceModes.Qualify
        Else
            pRaceMode = RaceModes.RaceStart
        End If
        MainPB.SendReaderMessage(Powerbase.ReadMessage.Reset)
        ' After clearing, each car must send data again before AddCar lists it. The UpdateRace
        ' below therefore works on empty lists.
        pCarsActive.Clear()
        pCarsOrder.Clear()
        For Each c In Cars
            c.Visible = False
            c.Reset()
        Next
        UpdateRace()

        Select Case RaceMode
            Case RaceModes.RaceStart
                ' An endurance race counts down RaceDuration minutes; for example, 20 loads
                ' 00:20:00. The clock stays stopped until RunRace enables it. Group races leave
                ' the clock alone.
                If RaceType = RaceTypes.TypeEND Then
                    MainForm.LedCountdownClock.Enabled = False
                    MainForm.LedCountdownClock.Time = New TimeSpan(0, RaceDuration, 0)
                End If
                If MySettings.SoundGo <> "None" Then
                    MusicLibrary.stopPlay()
                    My.Computer.Audio.Play(My.Resources.SoundStart, AudioPlayMode.Background)
                End If
                Lights.StartRace()
            ' Qualifying has no separate start phase. The clock is loaded with QualifyDuration
            ' minutes and RunRace is called at once, whereas a race start waits for a later
            ' RunRace call.
            Case RaceModes.Qualify
                MainForm.LedCountdownClock.Enabled = False
                MainForm.LedCountdownClock.Visible = True
                MainForm.LedCountdownClock.Time = New TimeSpan(0, QualifyDuration, 0)
                RunRace()
        End Select
    End Sub
    Public Sub RunRace()
        ' Qualifying keeps its mode and every other mode becomes RaceRun. This is called directly
        ' by StartRace for qualifying and by RaceDataReceived when the powerbase reports a running
        ' race.
        If RaceMode <> RaceModes.Qualify Then
            pRaceMode = RaceModes.RaceRun
        End If
        ' This time is saved as RACEDATE by SaveRace.
        pRaceStartTime = Now
        Select Case RaceMode
            Case RaceModes.RaceRun
                If RaceType = RaceTypes.TypeEND Then
                    MainForm.LedCountdownClock.Enabled = True
                End If
                If MySettings.SoundGo <> "None" Then
                    MusicLibrary.stopPlay()
                    My.Computer.Audio.Play(My.Resources.SoundGo, AudioPlayMode.Background)
                End If
                Lights.RunRace()
            Case RaceModes.Qualify
                Lights.RunRace()
                MainForm.LedCountdownClock.Enabled = True
        End Select
    End Sub
    ''' <summary>
    ''' The car first records the lap; pltime marks a lap added on leaving the pit lane. UpdateRace
    ''' runs before the sound and penalty steps, so the positions they read already include this
    ''' lap.
    ''' </summary>
    Public Sub LineCrossing(ByVal c As Car, ByVal ltime As Int64, ByVal pltime As Boolean)
        c.LineCrossing(ltime, pltime)
        UpdateRace()
        Results.RefreshGraphs()
        ' In a group race RaceActive is already False for a car that has just reached RaceDuration
        ' laps. The second clause lets that finishing lap still be announced.
        If RaceActive(c) = True OrElse (c.LapCount = RaceDuration AndAlso RaceType = RaceTypes.TypeGRP) Then
            ' Laps added for the pit lane (pltime True) and crossings at lap 0 play no sound.
            If c.LapCount > 0 AndAlso pltime = False Then
                If RaceMode <> RaceModes.Qualify Then
                    ' SoundWinner is played for the leader completing RaceDuration laps in a group
                    ' race, SoundLeading for the leader on any other lap, and SoundLap for every
                    ' other car. In qualifying, SoundFantastic is played when the lap just run is
                    ' the car's best and the car is first.
                    If RacePosition(c) = 1 Then
                        If c.LapCount = RaceDuration AndAlso RaceType = RaceTypes.TypeGRP Then
                            PlaySound(SoundWinner, c.DriverPronouced)
                        Else
                            PlaySound(SoundLeading, c.DriverPronouced)
                        End If
                    Else
                        PlaySound(SoundLap, c.DriverPronouced)
                    End If
                Else
                    ' BestLap holds a lap number, so when it equals LapCount the lap just
                    ' completed is the car's best.
                    If c.BestLap = c.LapCount AndAlso Race.RacePosition(c) = 1 Then
                        PlaySound(SoundFantastic, c.DriverPronouced)
                    Else
                        PlaySound(SoundLap, c.DriverPronouced)
                    End If
                End If
            End If
        End If

        ' Penalties and reordering apply only while a track call is on during a running race, not
        ' during the start phase or in qualifying.
        If TrackCall = True AndAlso RaceMode = RaceModes.RaceRun Then
            If pCarsTrackCallOrder.Contains(c) = True Then
                Dim rp As Integer
                Dim tp As Integer
                rp = Race.RacePosition(c)
                tp = Race.TrackCallPosition(c)
                ' A car whose race position is now better than its place in the track call
                ' snapshot has passed someone under the call. For example, tp 3 and rp 2 adds one
                ' penalty. UpdateRace then runs again so the display shows it.
                If rp < tp AndAlso rp > 0 AndAlso tp > 0 Then
                    c.PenaltyCount += 1
                    UpdateRace()
                End If
                UpdateTrackCallOrder()
            Else
                ' A car not yet in the snapshot, such as one that stayed on track but was added
                ' later, joins it. UpdateTrackCallOrder then puts it in its race-order place.
                pCarsTrackCallOrder.Add(c)
                UpdateTrackCallOrder()
            End If
        End If
    End Sub
    Public Sub PitEntry(ByVal c As Car)
        ' A car in the pit lane is taken out of the track call snapshot, so it cannot be penalised
        ' while it is there. PitExit adds it back.
        c.Pitlane = True
        If TrackCall = True Then
            If pCarsTrackCallOrder.Contains(c) = True Then
                pCarsTrackCallOrder.Remove(c)
            End If
        End If
    End Sub
    Public Sub PitExit(ByVal c As Car)

        c.Pitlane = False
        If TrackCall = True Then
            ' The Contains check stops a car from being listed twice when a pit exit repeats.
            If pCarsTrackCallOrder.Contains(c) = False Then
                pCarsTrackCallOrder.Add(c)
                UpdateTrackCallOrder()
            End If
        End If
    End Sub
    Public Sub UpdateRace()
        ' Race modes rank by laps and total time, and qualifying ranks by best lap. The display is
        ' redrawn in every mode.
        Select Case RaceMode
            Case RaceModes.RaceRun, RaceModes.RaceStart, RaceModes.RaceEnd
                CalculateRace()
            Case RaceModes.Qualify
                CalculateQualify()
        End Select
        DisplayRace()
    End Sub
    Public Sub EndRace()
        Dim i As Integer
        Dim c As Car
        ' The clock is stopped in every mode. In RaceStart or RaceEnd nothing else happens before
        ' UpdateRace.
        MainForm.LedCountdownClock.Enabled = False
        Select Case RaceMode
            Case RaceModes.Qualify
                PlaySound(SoundQlyFinish, "")
                Lights.EndRace()
                ' Cars without a qualifying place get the slot after the placed cars, capped at 6.
                ' For example, with 3 cars in the order every ID first gets 4, and the loop below
                ' then gives the ordered cars 1, 2 and 3. With 6 cars the default is 6.
                Dim n As Integer = Math.Min(pCarsOrder.Count + 1, 6)
                For i = 1 To 6
                    pQualifyPosition(i) = n
                Next
                n = 0
                For Each c In pCarsOrder
                    n += 1
                    pQualifyPosition(c.ID) = n
                Next
            Case RaceModes.RaceRun
                If RaceMode = RaceModes.RaceRun Then
                    pRaceMode = RaceModes.RaceEnd
                End If
                Lights.EndRace()
                ' set all cars crossed the finish line if got a partial lap
                If pCarsActive.Count > 0 AndAlso MainPB.PBPro = False Then
                    For Each c In pCarsActive
                        If c.LapCount < Race.RaceLeader.LapCount Then
                            c.LineCrossing(0, False)
                        End If
                    Next
                End If
                ' The prompt blocks the UI thread until it is answered, and the results window
                ' opens whichever answer is given.
                If MsgBox("Do you want to save these race results?", MsgBoxStyle.YesNo, "Save Results") = MsgBoxResult.Yes Then
                    Race.SaveRace()
                End If
                Results.RefreshGraphs()
                Results.Visible = True
                Results.TopMost = True
                MainForm.ResultsMenuItem.Checked = True
        End Select
        UpdateRace()
    End Sub
    Public Sub SaveRace()
        Dim c As Car
        Dim l As Integer
        ' The connection is kept in pConn so that OnRowUpdated can run its identity query on the
        ' same open connection.
        pConn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MySettings.DBFile)
        pConn.Open()
        If pConn.State = ConnectionState.Open Then
            Dim resultsAdapter As New OleDb.OleDbDataAdapter("SELECT * FROM RESULT", pConn)
            Dim resultCommandBuilder As New OleDb.OleDbCommandBuilder(resultsAdapter)
            Dim resultsTable As New DataTable
            Dim nresultRow As DataRow
            ' Only the result adapter needs generated IDs, so only it gets the handler.
            AddHandler resultsAdapter.RowUpdated, AddressOf OnRowUpdated
            ' Fill loads the existing rows. Update afterwards inserts only the rows added in this
            ' method.
            resultsAdapter.Fill(resultsTable)

            Dim lapsAdapter As New OleDb.OleDbDataAdapter("SELECT * FROM LAP", pConn)
            Dim lapCommandBuilder As New OleDb.OleDbCommandBuilder(lapsAdapter)
            Dim lapRow As DataRow
            Dim lapsTable As New DataTable
            lapsAdapter.Fill(lapsTable)

            Dim pos As Integer = 0
            For Each c In pCarsOrder
                pos += 1
                ' pos counts every car, including skipped ones. FINISHPOSITION therefore stays the
                ' true race position even when a car record, a driver record or the track is unset
                ' (-1) and that car is not saved.
                If c.cRowID <> -1 AndAlso c.dRowID <> -1 AndAlso MySettings.Track <> -1 Then
                    ' result table
                    nresultRow = resultsTable.NewRow()
                    nresultRow("CARID") = c.cRowID
                    nresultRow("DRIVERID") = c.dRowID
                    nresultRow("TRACKID") = MySettings.Track
                    nresultRow("RACEDATE") = RaceStartTime
                    nresultRow("STARTPOSITION") = c.StartPosition
                    nresultRow("FINISHPOSITION") = pos
                    resultsTable.Rows.Add(nresultRow)
                    ' The result row is written before its laps, so OnRowUpdated has already
                    ' stored the new autonumber in RESULTID when the lap rows copy it.
                    resultsAdapter.Update(resultsTable)
                    ' Laps run from 1 to LapCount, so a car with no laps gets a result row only.
                    For l = 1 To c.LapCount
                        ' lap row
                        lapRow = lapsTable.NewRow()
                        lapRow("RESULTID") = nresultRow("RESULTID")
                        lapRow("LAPNUMBER") = l
                        lapRow("LAPTIME") = c.LapTime(l)
                        lapRow("LAPFUEL") = c.LapFuel(l)
                        lapRow("LAPEND") = c.LapEnd(l)
                        lapRow("PITTIME") = c.PitTime(l)
                        lapRow("FUELEND") = c.FuelEnd(l)
                        lapsTable.Rows.Add(lapRow)

                    Next
                    ' All lap rows for this car are sent in one Update after the loop.
                    lapsAdapter.Update(lapsTable)
                End If
            Next
            lapsTable.Dispose()
            lapCommandBuilder.Dispose()
            lapsAdapter.Dispose()


            resultsTable.Dispose()
            resultCommandBuilder.Dispose()
            resultsAdapter.Dispose()
            pConn.Close()
        End If
        pConn.Dispose()
    End Sub
    Private Sub OnRowUpdated(ByVal sender As Object, ByVal args As OleDb.OleDbRowUpdatedEventArgs)
        Dim id As Integer = 0
        ' After an insert, SELECT @@IDENTITY on this connection returns the autonumber just
        ' generated. Writing it into the DataRow makes it readable through nresultRow in SaveRace.
        ' Updates of other kinds leave the row untouched.
        Dim getIDCommand As New OleDb.OleDbCommand("SELECT @@IDENTITY", pConn)

        If args.StatementType = StatementType.Insert Then
            ' Retrieve the autonumber and store it in the RESULTID column.
            id = CType(getIDCommand.ExecuteScalar, Integer)
            args.Row("RESULTID") = id
        End If
        getIDCommand.Dispose()
    End Sub
    Private Sub AddCar(ByVal c As Car)
        ' add car to list
        If pCarsActive.Contains(c) = False Then
            pCarsActive.Add(c)
            c.Visible = True
            If RaceMode <> RaceModes.Qualify Then
                c.StartPosition = pQualifyPosition(c.ID)
            End If
            UpdateRace()
        End If
    End Sub
    Private Sub CalculateRace()
        Dim c As Car
        Dim cc As Car
        Dim i As Integer
        Dim inserted As Boolean
        ' This is an insertion sort. Each active car goes in front of the first listed car it
        ' beats: more laps, or equal laps and less total time, or both equal and a lower start
        ' position. For example, A at 5 laps and 60 s and B at 5 laps and 58 s puts B first.
        pCarsOrder.Clear()
        For Each c In pCarsActive
            If pCarsOrder.Count = 0 Then
                pCarsOrder.Add(c)
            Else
                inserted = False
                i = 0
                For Each cc In pCarsOrder
                    If c.LapCount > cc.LapCount Then
                        ' Exit For follows every Insert at once, so the For Each never continues
                        ' over the collection it has just changed.
                        pCarsOrder.Insert(i, c)
                        inserted = True
                        Exit For
                    ElseIf c.LapCount = cc.LapCount Then
                        If c.TotalTime < cc.TotalTime Then
                            pCarsOrder.Insert(i, c)
                            inserted = True
                            Exit For
                        ElseIf c.TotalTime = cc.TotalTime Then
                            If c.StartPosition < cc.StartPosition Then
                                pCarsOrder.Insert(i, c)
                                inserted = True
                                Exit For
                            End If
                        End If
                    End If
                    i += 1
                Next
                ' A car that beats no one, including one tied on all three keys, goes to the end.
                ' Full ties therefore keep pCarsActive order.
                If inserted = False Then
                    pCarsOrder.Add(c)
                End If
            End If
        Next
    End Sub
    Private Sub CalculateQualify()
        Dim c As Car
        Dim cc As Car
        Dim i As Integer
        Dim inserted As Boolean
        pCarsOrder.Clear()
        For Each c In pCarsActive
            If pCarsOrder.Count = 0 Then
                pCarsOrder.Add(c)
            Else
                inserted = False
                i = 0
                For Each cc In pCarsOrder
                    ' Cars with laps are ranked by BestLapTime, and any car with laps goes ahead
                    ' of any car without. With A best 4.2 s, B best 3.9 s and C with no laps, the
                    ' order is B, A, C. Cars without laps keep their arrival order.
                    If c.BestLapTime < cc.BestLapTime AndAlso c.LapCount > 0 AndAlso cc.LapCount > 0 Then
                        pCarsOrder.Insert(i, c)
                        inserted = True
                        Exit For
                    ElseIf c.LapCount > 0 AndAlso cc.LapCount = 0 Then
                        pCarsOrder.Insert(i, c)
                        inserted = True
                        Exit For
                    End If
                    i += 1
                Next
                If inserted = False Then
                    pCarsOrder.Add(c)
                End If
            End If
        Next
    End Sub

    Private Sub DisplayRace()
        Dim c As Car
        ' Layout is skipped while car 1 does not exist.
        If IsNothing(Cars(1)) Then
            Exit Sub
        End If
        Dim bMargin As Double = 30
        Dim rHeight As Integer
        Dim vMargin As Integer
        Dim vSpacing As Integer
        Dim pos As Integer
        Dim top As Integer
        ' Each row gets a sixth of the height left after the margin and seven gaps. For a
        ' 600-pixel client area, vMargin is 48 and rHeight is CInt(447/6) = 74. The first row's
        ' top is 63 and the second's is 152.
        vMargin = CInt(bMargin + (MainForm.ClientRectangle.Height * 0.03))
        vSpacing = 15
        rHeight = CInt((MainForm.ClientRectangle.Height - vMargin - vSpacing * 7) / 6)
        pos = 0
        For Each c In pCarsOrder
            ' calculate vertical postion
            top = vMargin + vSpacing + (pos * (rHeight + vSpacing))
            ' driver
            c.DriverControl.Top = top + Int(c.PictureControl.Height - c.DriverControl.Height) / 2
            ' pic
            c.PictureControl.Top = top
            ' last lap time
            c.LapTimeControl.Top = top
            c.LapTimeControl.Text = c.LastLapTimeStr
            ' best lap time
            c.BestTimeControl.Top = c.LapTimeControl.Bottom + (rHeight * 0.05)
            c.BestTimeControl.Text = c.BestLapTimeStr
            ' fuel
            c.FuelControl.Top = top
            ' pitlane
            c.PitlaneControl.Top = top
            If c.Pitlane = True Then
                c.PitlaneControl.Value = 1
            Else
                c.PitlaneControl.Value = 0
            End If
            ' penalty
            c.PenaltyControl.Top = c.PictureControl.Bottom - c.PenaltyControl.Height
            ' The penalty indicator is capped at 2, so three penalties still show as 2.
            If c.PenaltyCount >= 2 Then
                c.PenaltyControl.Value = 2
            Else
                c.PenaltyControl.Value = c.PenaltyCount
            End If
            ' counter
            If c.PaceCar Then
                c.SpeedUpControl.Top = c.PictureControl.Bottom - c.SpeedUpControl.Height - c.CounterControl.Height - c.SpeedDownControl.Height
                c.CounterControl.Top = c.SpeedUpControl.Bottom
                c.SpeedDownControl.Top = c.CounterControl.Bottom
            Else
                c.CounterControl.Top = c.PitlaneControl.Bottom
            End If
            ' difference
            c.DiffControl.Top = top
            ' The leader shows a zero gap. Every other car shows its gap to the car directly
            ' ahead: through Car's default property in race modes, or through QualifyDifferenceStr
            ' in qualifying.
            If pos = 0 Then
                c.DiffControl.Text = "0:000"
            Else
                Select Case RaceMode
                    Case RaceModes.RaceRun, RaceModes.RaceStart, RaceModes.RaceEnd
                        c.DiffControl.Text = c(pCarsOrder.Item(pos - 1))
                    Case RaceModes.Qualify
                        c.DiffControl.Text = c.QualifyDifferenceStr(pCarsOrder.Item(pos - 1))
                End Select
            End If
            ' laps
            c.LapControl.Top = top
            c.LapControl.Text = c.LastLapStr
            ' pos starts at 0 and counts rows, so it is also the index of the car ahead plus one.
            pos+=1
        Next
    End Sub
    Public Sub UpdateTrackCallOrder()
        Dim c As Car
        ' This rebuilds the snapshot in current race order, keeping only cars it already held that
        ' are not in the pit lane. LineCrossing's position comparison then works on the order as
        ' it stands.
        Dim ct As New CarCollection
        ' add Cars in TrackCall Order to temp collections (in order of current race positon)
        ct.Clear()
        For Each c In pCarsTrackCallOrder
            ct.Add(c)
        Next
        pCarsTrackCallOrder.Clear()
        For Each c In pCarsOrder
            If c.Pitlane = False And ct.Contains(c) = True Then
                pCarsTrackCallOrder.Add(c)
            End If
        Next
        ct.Clear()
    End Sub
    Public Sub CarDataReceived()
        Dim frm As MainForm = CType(Application.OpenForms("MainForm"), MainForm)
        If Not frm Is Nothing Then
            ' This handler and the four others below share the same pattern. Called off the UI
            ' thread, it queues itself on MainForm and returns. On the UI thread it consumes one
            ' item, and nothing is done if MainForm is not open.
            If frm.InvokeRequired Then
                frm.BeginInvoke(New CarDataReceivedInvoker(AddressOf CarDataReceived))
            Else
                ' Each call consumes one item, so one queued call is needed per message.
                Dim data As CarData = CType(CarDataQueue.Consume(), CarData)
                If Not data Is Nothing Then
                    Dim c As Car = data.Car
                    AddCar(c)
                    c.A2Count += 1
                    c.BurnFuel(data.Speed, data.LaneChange)
                    ' A positive LapTime marks a message that carries a line crossing. Otherwise
                    ' the message is only a throttle sample.
                    If data.LapTime > 0 Then
                        ' line crossing
                        LineCrossing(c, data.LapTime, False)
                        ' change throttle on quartic or profile models
                        If MySettings.FuelLoadEnabled = True AndAlso c.PaceCar = False Then
                            ' Throttle values are sent again after each lap only when fuel load is
                            ' enabled, and never for the pace car. The fuel model decides between
                            ' the power update and the profile update.
                            Select Case MySettings.FuelModel
                                Case Powerbase.FuelModelPower
                                    MainPB.UpdateThrottle(c)
                                Case Powerbase.FuelModelThrottle
                                    If c.ProfileUsed = True Then
                                        MainPB.UpdateThrottleProfile(c)
                                    End If
                            End Select
                        End If
                    Else
                        ' not line crossing
                        If c.PaceCar = True Then
                            ' check pace car throttle is consistent
                            If TrackCall = False OrElse c.PCThrottle.dRowID > 0 Then
                                ' A pace car's reported throttle is checked against the value last
                                ' sent, while no track call is on or a recorded throttle lap is in
                                ' use. It is re-sent only if the last change is more than 200 ms
                                ' old, which gives the powerbase time to apply it first.
                                If RaceActive(c) = True Then
                                    If data.Throttle <> c.PCSpeedChangeValue Then
                                        ' expected throttle does not match...re-send
                                        If c.PCSpeedChangeTime < Now.Subtract(TimeSpan.FromMilliseconds(200)) Then
                                            MainPB.TraceFileComment("DEBUG: bad pace car speed, car id = " & c.ID & ", expected " & c.PCSpeedChangeValue & ", got " & data.Throttle)
                                            MainPB.SetPaceCarSpeed(c, c.PCSpeedChangeValue)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' record pace car lap
                    If c.RecordingLap = True Then
                        ' record throttle setting, modifiers
                        c.PCThrottle.Value(c.RecordingLapCount, c.PCThrottle.Count(c.RecordingLapCount)) = CType(data.Throttle, Byte)
                        ' lane change info
                        c.PCThrottle.Modifiers(c.RecordingLapCount, c.PCThrottle.Count(c.RecordingLapCount)) = BitHandling.BitSet(c.PCThrottle.Modifiers(c.RecordingLapCount, c.PCThrottle.Count(c.RecordingLapCount)), 0, data.LaneChange)
                        ' brake info
                        c.PCThrottle.Modifiers(c.RecordingLapCount, c.PCThrottle.Count(c.RecordingLapCount)) = BitHandling.BitSet(c.PCThrottle.Modifiers(c.RecordingLapCount, c.PCThrottle.Count(c.RecordingLapCount)), 1, data.Brake)
                        ' increment counter
                        c.PCThrottle.Count(c.RecordingLapCount) += 1
                    End If
                    ' update Throttle window
                    If Throttles.Visible = True Then
                        ' The throttle window controls are updated only while it is shown.
                        If data.Brake = True Then
                            c.BrakeControl.Value = 1
                        Else
                            c.BrakeControl.Value = 0
                        End If
                        If data.LaneChange = True Then
                            c.LChangeControl.Value = 1
                        Else
                            c.LChangeControl.Value = 0
                        End If
                        ' Speed is scaled by 9/100 for the gauge, so a speed of 50 shows as 4.5.
                        c.ThrottleControl.Value = (data.Speed / 100) * 9
                    End If
                End If
            End If
        End If
    End Sub
    Public Sub RaceDataReceived()
        Dim frm As MainForm = CType(Application.OpenForms("MainForm"), MainForm)
        If Not frm Is Nothing Then
            If frm.InvokeRequired Then
                frm.BeginInvoke(New RaceDataReceivedInvoker(AddressOf RaceDataReceived))
            Else
                Dim data As RaceData = CType(RaceDataQueue.Consume(), RaceData)
                If Not data Is Nothing Then
                    ' Only a change of mode acts, so repeated reports of the same mode are
                    ' ignored.
                    If RaceMode <> data.RaceMode Then
                        Select Case data.RaceMode
                            Case RaceModes.RaceStart
                                StartRace(RaceModes.RaceStart)
                            Case RaceModes.RaceRun
                                RunRace()
                            Case RaceModes.RaceEnd
                                Race.EndRace()
                            Case RaceModes.Qualify
                                ' Switching to qualifying in the middle of a running race ends
                                ' that race first, with its save prompt, before the new session
                                ' starts.
                                If Race.RaceMode = RaceModes.RaceRun Then
                                    Race.EndRace()
                                End If
                                Race.StartRace(RaceModes.Qualify)
                        End Select
                        ' The menus are refreshed after every mode change.
                        MainForm.UpdateActiveMenus()
                    End If
                End If
            End If
        End If
    End Sub
    ' Trackcall
    Public Sub TrackCallDataReceived()
        Dim frm As MainForm = CType(Application.OpenForms("MainForm"), MainForm)
        If Not frm Is Nothing Then
            If frm.InvokeRequired Then
                frm.BeginInvoke(New TrackCallDataReceivedInvoker(AddressOf TrackCallDataReceived))
            Else
                Dim data As TrackCallData = CType(TrackCallDataQueue.Consume(), TrackCallData)
                If Not data Is Nothing Then
                    Dim c As Car = data.TrackCallOriginator
                    ' A manual call (AutoTrackCall False) is always accepted. An automatic call is
                    ' accepted only from an active car that is not the pace car, and it also
                    ' pauses the powerbase.
                    If data.TrackCall <> pTrackCall Then
                        Select Case data.TrackCall
                            Case True
                                ' track call button pressed
                                If data.AutoTrackCall = False OrElse (Race.RaceActive(c) = True And c.PaceCar = False) Then
                                    TrackCall = True
                                    If data.AutoTrackCall = True Then
                                        MainPB.PauseRace()
                                    End If
                                    pAutoTrackCall = data.AutoTrackCall
                                    ' The car that raised the call is taken out of the snapshot,
                                    ' so it is not penalised for positions it changes while the
                                    ' call is on.
                                    If pCarsTrackCallOrder.Contains(c) = True Then
                                        pCarsTrackCallOrder.Remove(c)
                                    End If
                                End If
                            Case False
                                ' track call canceled
                                If AutoTrackCall = True And MySettings.TrackCallBit = True Then
                                    ' The powerbase is resumed only for an automatic call and when
                                    ' TrackCallBit is set. The flags are then cleared through the
                                    ' setter, which also restarts the clock and lights.
                                    MainPB.ResumeRace()
                                End If
                                TrackCall = False
                                pAutoTrackCall = False
                        End Select
                    Else
                        ' autotrackcall can be cancelled if pit car comes in or car reaches leader
                        If pTrackCall = True AndAlso data.AutoTrackCall = True Then
                            ' While an automatic call is on, a repeated call message ends it once
                            ' the originator is no longer active or is the pace car.
                            If Race.RaceActive(c) = False OrElse c.PaceCar = True Then
                                If AutoTrackCall = True And MySettings.TrackCallBit = True Then
                                    MainPB.ResumeRace()
                                End If
                                TrackCall = False
                                pAutoTrackCall = False
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ' Pitout button
    Public Sub PitDataReceived()
        Dim frm As MainForm = CType(Application.OpenForms("MainForm"), MainForm)
        If Not frm Is Nothing Then
            If frm.InvokeRequired Then
                frm.BeginInvoke(New PitDataReceivedInvoker(AddressOf PitDataReceived))
            Else
                Dim data As PitData = CType(PitDataQueue.Consume(), PitData)
                If Not data Is Nothing Then
                    Dim c As Car = data.Car
                    ' Pit signals are ignored for cars that are not active.
                    If Race.RaceActive(c) = True Then
                        If data.FromPowerbase = True Then
                            ' A pit-entry-only powerbase treats every signal as an entry. An
                            ' entry/exit powerbase, and signals from elsewhere, toggle the car
                            ' between entering and leaving the pit lane.
                            Select Case PLPB.PowerBaseType
                                Case Powerbase.PBType.PitEntry
                                    PitEntry(c)
                                Case Powerbase.PBType.PitEntryExit
                                    If c.Pitlane = True Then
                                        PitExit(c)
                                        ' With PLAddLap set, leaving the pit lane counts a lap
                                        ' with time 0 and pltime True, which is ranked but plays
                                        ' no sound.
                                        If MySettings.PLAddLap = True Then
                                            Race.LineCrossing(data.Car, 0, True)
                                        End If
                                    Else
                                        PitEntry(c)
                                    End If
                            End Select
                        Else
                            If c.Pitlane = True Then
                                PitExit(c)
                                If MySettings.PLAddLap = True Then
                                    Race.LineCrossing(data.Car, 0, True)
                                End If
                            Else
                                PitEntry(c)
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Public Sub EEPROMDataReceived()
        Dim frm As MainForm = CType(Application.OpenForms("MainForm"), MainForm)
        If Not frm Is Nothing Then
            If frm.InvokeRequired Then
                frm.BeginInvoke(New EEPROMDataReceivedInvoker(AddressOf EEPROMDataReceived))
            Else
                Dim c As Car
                Dim settingsResent As Boolean = False
                Dim data As EEPROMData = CType(EEPROMDataQueue.Consume(), EEPROMData)
                Dim i As Integer

                If Not data Is Nothing Then
                    MainPB.VersionMajor = data.VersionMajor
                    MainPB.VersionMinor = data.VersionMinor
                    MainPB.VersionRelease = data.VersionRelease
                    ' Receiving EEPROM data at all marks the powerbase as a Pro model. EndRace
                    ' reads this flag when deciding whether to add partial laps.
                    MainPB.PBPro = True
                    ' Force menu redraws
                    MainForm.UpdateActiveMenus()
                    For Each c In Cars
                        ' ThrottleConfig is zero-based, so car ID 1 is read at index 0.
                        If data.ThrottleConfig(c.ID - 1) <> c.CalcThrottle Then
                            ' throttle config setting is wrong, re-send
                            MainPB.TraceFileComment("DEBUG: bad throttle config, car id = " & c.ID & ", expected " & c.CalcThrottle & ", got " & data.ThrottleConfig(c.ID - 1))
                            ' CalcThrottle is cleared before UpdateThrottle sends the car's
                            ' throttle setting again.
                            c.CalcThrottle = 0
                            MainPB.UpdateThrottle(c)
                            settingsResent = True
                        End If
                        ' test throttle map
                        If c.ProfileUsed = True Then
                            ' The profile has 16 points, numbered 1 to 16. Only the first mismatch
                            ' per car is handled in one reply: the hardware value is copied into
                            ' CalcProfile, the profile is sent again and the loop exits.
                            For i = 1 To 16
                                If c.CalcProfile(i) <> data(c.ID - 1, i) Then
                                    ' throttle profile wrong, re-send
                                    MainPB.TraceFileComment("DEBUG: bad throttle map, car id = " & c.ID & ", expected " & c.CalcProfile(i) & ", got " & data(c.ID - 1, i))
                                    c.CalcProfile(i) = data(c.ID - 1, i)
                                    MainPB.UpdateThrottleProfile(c)
                                    settingsResent = True
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    ' settingsResent is set whenever something was re-sent. The data is then
                    ' requested again, so the next reply is checked as well.
                    If settingsResent = True Then
                        ' if something was re-sent re-get the EEPROM data
                        MainPB.GetEEPROMData()
                    End If
                End If
            End If
        End If
    End Sub
End Class
