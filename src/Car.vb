' Holds one slot car's identity, display controls and race state, and turns line crossings and
' periodic speed samples into lap times, fuel levels, pit stops and panel lights. LoadData fills
' colour, driver, fuel and throttle-profile settings from the database, falling back to defaults
' for missing rows. Reset then uses those values to clear the per-lap arrays, refill the tank and
' push enable, pace-car and throttle state through MainPB. During a race, LineCrossing closes each
' lap into LapEnd, BurnFuel drains Fuel and drives refuelling and pit data, and UpdateFuelGauge
' and UpdateFuelLights mirror the level on screen and on PLPB. For a pace car, each crossing
' nudges a throttle offset toward PCTargetLapTime and restarts a background thread that replays a
' throttle profile in 100 ms steps.
Imports System.Threading
Imports GMS.Instruments.NumericLed
Imports GMS.Instruments.AGauge
Imports GMS.Instruments.LED

Public Class Car

#Region "Variables"

    'Controls
    Public PictureControl As PictureBox
    ''' <summary>
    ''' DriverControl and PictureControl are alternatives: the Visible setter shows one or the other
    ''' depending on MySettings.DisplayDriverName.
    ''' </summary>
    Public DriverControl As Label
    Public LapTimeControl As NumericLed
    Public BestTimeControl As NumericLed
    Public FuelControl As AGauge
    Public DiffControl As NumericLed
    Public LapControl As NumericLed
    Public ThrottleControl As AutomobileGauges
    ''' <summary>
    ''' Set to 1 by the Pitlane setter on pit entry and back to 0 on exit.
    ''' </summary>
    Public PitlaneControl As LED
    Public SpeedUpControl As Button
    Public SpeedDownControl As Button
    ''' <summary>
    ''' Shared display: it shows the pit-entry count for ordinary cars and the throttle offset
    ''' PCThrottleVariance for a pace car.
    ''' </summary>
    Public CounterControl As NumericLed
    Public PenaltyControl As LED
    Public BrakeControl As LED
    Public LChangeControl As LED

    'Constants
    Public ID As Integer

    'Calculated values
    Public cRowID As Integer
    ''' <summary>
    ''' cRowID, dRowID and tRowID hold the database IDs that LoadData found, or -1 when the row was
    ''' missing or the database could not be opened.
    ''' </summary>
    Public dRowID As Integer
    Public tRowID As Integer
    Public Colour As Color
    Public Driver As String
    Public DriverPronouced As String
    Public Picture As String
    Public FuelTankSize As Integer
    ''' <summary>
    ''' Divisor in BurnFuel: each call removes speed / FuelBurnRate from Fuel, so a larger value
    ''' burns fuel more slowly.
    ''' </summary>
    Public FuelBurnRate As Long
    ''' <summary>
    ''' Declared with 17 slots, but LoadData only fills indexes 1 to 16, each within 0 to 63.
    ''' </summary>
    Public ThrottleProfile(16) As Integer
    Public ProfileUsed As Boolean
    ''' <summary>
    ''' Percentage of FuelTankSize that Reset puts in the tank; 100 starts the car full.
    ''' </summary>
    Public StartFuel As Integer = 100

    'Race variables
    Public PaceCar As Boolean = False
    Public PCStartThrottle As Integer
    Public PCLaneChange As Boolean
    ''' <summary>
    ''' Compared against each completed lap time in LineCrossing. When no row exists,
    ''' LoadPaceCarSettings stores 2 here unchanged.
    ''' </summary>
    Public PCTargetLapTime As Long
    Public PCThrottle As New PaceCarThrottle
    Public StartPosition As Integer
    Public LapCount As Integer
    ''' <summary>
    ''' Indexed by lap number. LapEnd(0) is the clock at the first crossing after Reset and
    ''' LapEnd(n) the clock at the end of lap n, so a lap time is the difference of neighbours.
    ''' PitTime and LapFuel are added to at LapCount + 1, the lap in progress, while FuelEnd holds
    ''' the fuel left when each lap closed.
    ''' </summary>
    Public LapEnd(1000) As Long
    Public PitTime(1000) As Long
    Public LapFuel(1000) As Decimal
    Public FuelEnd(1000) As Decimal
    Private p_Pitlane As Boolean
    ''' <summary>
    ''' Counts pit entries since Reset and is exposed read-only through PitlaneCount.
    ''' </summary>
    Private p_PitlaneCount As Integer
    ''' <summary>
    ''' Counts BurnFuel calls made with the lane-change flag set and speed below 10. It is cleared
    ''' only on pit exit and by Reset. RefuelGoCount counts calls at speed 10 or more and is cleared
    ''' on pit entry and after each refuel step.
    ''' </summary>
    Dim RefuelStopCount As Integer
    Dim RefuelGoCount As Integer
    ''' <summary>
    ''' Stamped on pit entry; the exit branch subtracts it to get the stay length.
    ''' </summary>
    Dim pitEntryTime As DateTime
    ''' <summary>
    ''' Fuel is in the same units as FuelTankSize. FuelFull, FuelEmpty and FuelLow latch, so
    ''' UpdateFuelGauge plays each sound once per change of band.
    ''' </summary>
    Public Fuel As Decimal
    Public FuelFull As Boolean
    Public FuelEmpty As Boolean
    Public FuelLow As Boolean
    ''' <summary>
    ''' Cleared whenever a lap closes. CalculateLastLap and RaceDifferenceStr convert it to time as
    ''' A2Count * 104.
    ''' </summary>
    Public A2Count As Integer
    ''' <summary>
    ''' Recording flags that LineCrossing advances crossing by crossing after StartThrottleRecording
    ''' arms them.
    ''' </summary>
    Public RecordNextLap As Boolean
    Public RecordingLap As Boolean
    Public RecordTwoLaps As Boolean
    Public RecordingLapCount As Integer
    Public CalcProfile(16) As Integer
    Public CalcThrottle As Byte
    ''' <summary>
    ''' Offset added to every pace-car throttle value sent. AdjustPaceCarSpeed changes it and Reset
    ''' zeroes it.
    ''' </summary>
    Public PCThrottleVariance As Integer
    ''' <summary>
    ''' Index into row 3 of PCThrottle. The PacePlay thread advances it, and AdjustPaceCarSpeed
    ''' reads it from the calling thread.
    ''' </summary>
    Public LapThrottlePos As Integer
    Public PenaltyCount As Integer

    'Paced lap threads
    Dim PCThread As Thread

    'Pitlane
    Dim PLLightState As LightState
    ''' <summary>
    ''' Last light pattern sent to PLPB. UpdateFuelLights sends only when the target state differs,
    ''' so Unknown makes the next call send whatever the level.
    ''' </summary>
    Private Enum LightState
        Unknown
        Low1
        Low2
        Low3
        MidLow
        MidHigh
        High
        Off
    End Enum

    Public PCSpeedChangeTime As DateTime = Now
    Public PCSpeedChangeValue As Integer = 0

    'Events
    Event PitDataReceived()

#End Region

#Region "Properties"

    ''' <summary>
    ''' Only a real change of value does anything. Entry stamps the time, lights the LED, counts the
    ''' stop and plays the pit sound. Exit logs the stay and adds its milliseconds to PitTime for
    ''' the lap in progress. Either way, with fuel load on, the throttle is re-sent through MainPB,
    ''' using the profile only under the throttle fuel model and only when the car has one.
    ''' </summary>
    Public Property Pitlane As Boolean
        Get
            Return p_Pitlane
        End Get
        Set(ByVal Value As Boolean)
            If Value <> p_Pitlane Then
                p_Pitlane = Value
                If p_Pitlane = True Then
                    pitEntryTime = Now
                    MainPB.TraceFileComment("EVENT: pit entry, ID = " & ID & ", TIME = " & pitEntryTime.ToString)
                    PitlaneControl.Value = 1
                    p_PitlaneCount = p_PitlaneCount + 1
                    CounterControl.Text = p_PitlaneCount
                    ' Clearing this means BurnFuel needs more than five fresh moving calls within
                    ' this stop before it queues exit pit data.
                    RefuelGoCount = 0
                    PlaySound(SoundPitlane, DriverPronouced)
                Else
                    Dim pitExitTime As DateTime = Now
                    MainPB.TraceFileComment("EVENT: pit exit, ID = " & ID & ", TIME = " & pitExitTime.ToString & ", PIT DURATION = " & pitExitTime.Subtract(pitEntryTime).TotalMilliseconds & "ms")
                    ' The stay is added, not stored, so two stops in one lap share a slot; stays
                    ' of 3200 and 1800 ms record 5000.
                    PitTime(LapCount + 1) = PitTime(LapCount + 1) + pitExitTime.Subtract(pitEntryTime).TotalMilliseconds
                    PitlaneControl.Value = 0
                    ' Clearing on exit means the next stop must again reach RefuelTime * 10
                    ' stopped calls before refuelling or queuing starts.
                    RefuelStopCount = 0
                End If
                If MySettings.FuelLoadEnabled Then
                    Select Case MySettings.FuelModel
                        Case Powerbase.FuelModelPower
                            MainPB.UpdateThrottle(Me)
                        Case Powerbase.FuelModelThrottle
                            If ProfileUsed Then
                                MainPB.UpdateThrottleProfile(Me)
                            End If
                        Case Else
                            'No fuel modelling
                    End Select
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter reads LapTimeControl alone, and the setter ignores a value equal to the current
    ''' one. Showing picks the name label or the picture by setting, and gives pace cars the speed
    ''' buttons in place of the penalty LED. Hiding hides and disables every control.
    ''' </summary>
    Public Property Visible As Boolean
        Get
            Return LapTimeControl.Visible
        End Get
        Set(ByVal Value As Boolean)
            If Value <> Visible Then
                If Value Then
                    If MySettings.DisplayDriverName Then
                        DriverControl.Visible = True
                        PictureControl.Visible = False
                    Else
                        DriverControl.Visible = False
                        PictureControl.Visible = True
                    End If
                    If PaceCar Then
                        SpeedDownControl.Visible = True
                        SpeedDownControl.Enabled = True
                        CounterControl.Visible = True
                        SpeedUpControl.Visible = True
                        SpeedUpControl.Enabled = True
                        PenaltyControl.Visible = False
                    Else
                        SpeedDownControl.Visible = False
                        SpeedDownControl.Enabled = False
                        CounterControl.Visible = True
                        SpeedUpControl.Visible = False
                        SpeedUpControl.Enabled = False
                        PenaltyControl.Visible = True
                    End If
                    LapTimeControl.Visible = Value
                    BestTimeControl.Visible = Value
                    FuelControl.Visible = Value
                    PitlaneControl.Visible = Value
                    DiffControl.Visible = Value
                    LapControl.Visible = Value
                Else
                    PictureControl.Visible = Value
                    LapTimeControl.Visible = Value
                    BestTimeControl.Visible = Value
                    FuelControl.Visible = Value
                    PitlaneControl.Visible = Value
                    PenaltyControl.Visible = Value
                    DiffControl.Visible = Value
                    LapControl.Visible = Value
                    DriverControl.Visible = Value
                    SpeedDownControl.Visible = Value
                    SpeedDownControl.Enabled = Value
                    CounterControl.Visible = Value
                    SpeedUpControl.Visible = Value
                    SpeedUpControl.Enabled = Value
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property PitlaneCount() As Integer
        Get
            Return p_PitlaneCount
        End Get
    End Property

#End Region

#Region "General Methods"

    ''' <summary>
    ''' Fallback colours for IDs 1 to 6; any other ID reaches End Function and returns the default
    ''' Color value.
    ''' </summary>
    Private Function DefaultColour() As Color
        Select Case ID
            Case 1
                Return Color.Red
            Case 2
                Return Color.Green
            Case 3
                Return Color.Blue
            Case 4
                Return Color.Cyan
            Case 5
                Return Color.Magenta
            Case 6
                Return Color.Yellow
        End Select
    End Function

    ''' <summary>
    ''' Reads the pace-car row for this car and track. A failed Open is swallowed and the State
    ''' check then skips everything, leaving the PC fields as they were. A missing row sets start
    ''' throttle 10, target 2, no lane change and a reset throttle profile.
    ''' </summary>
    Public Sub LoadPaceCarSettings(ByVal carID As Integer, ByVal trackID As Integer)
        'Open connection and command objects
        Dim adoConnection As New OleDb.OleDbConnection _
                ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MySettings.DBFile)

        'Open the Database
        Try
            adoConnection.Open()
        Catch ex As Exception

        End Try

        If adoConnection.State = ConnectionState.Open Then
            'Load the Pace Car Settings
            Dim query As String = "SELECT * FROM PaceCar WHERE CarID=? AND TrackID=?"
            Dim command As New OleDb.OleDbCommand(query, adoConnection)
            ' OleDb binds ? placeholders by position, so parameters must be added in the same
            ' order as the ? marks in the query.
            command.Parameters.AddWithValue("?", carID)
            command.Parameters.AddWithValue("?", trackID)
            Dim reader As OleDb.OleDbDataReader = command.ExecuteReader

            If reader.HasRows Then
                reader.Read()
                PCStartThrottle = reader.Item("StartThrottle")
                PCTargetLapTime = reader.Item("TargetLapTime")
                PCLaneChange = reader.Item("LaneChange")
                ' A PaceThrottleID of 0 or less means no stored profile, so the throttle object is
                ' reset rather than loaded.
                If reader.Item("PaceThrottleID") > 0 Then
                    PCThrottle.Load(reader.Item("PaceThrottleID"))
                Else
                    PCThrottle.Reset()
                End If
            Else
                PCStartThrottle = 10
                PCTargetLapTime = 2
                PCLaneChange = False
                PCThrottle.Reset()
            End If

            'Close objects
            reader.Close()
            command.Dispose()
            adoConnection.Close()
        End If

        adoConnection.Dispose()

    End Sub

    ''' <summary>
    ''' Inserts or updates the PaceCar row for this car and track. It counts matching rows first,
    ''' inserts only when the count is 0, and otherwise updates every matching row with the current
    ''' PC fields.
    ''' </summary>
    Public Sub SavePaceCarSettings(ByVal carID As Integer, ByVal trackID As Integer)
        'Open connection and command objects
        Dim adoConnection As New OleDb.OleDbConnection _
                ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MySettings.DBFile)

        'Open the Database
        Try
            adoConnection.Open()
        Catch ex As Exception

        End Try

        If adoConnection.State = ConnectionState.Open Then
            'Save the Pace Car Settings
            Dim query As String = "SELECT COUNT(ID) FROM PaceCar WHERE CarID=?" _
                & " AND TrackID=?"
            Dim command As New OleDb.OleDbCommand(query, adoConnection)
            command.Parameters.AddWithValue("?", carID)
            command.Parameters.AddWithValue("?", trackID)
            Dim result As Integer = command.ExecuteScalar

            command.Dispose()
            If result = 0 Then
                query = "INSERT INTO PaceCar(CarID,TrackID,StartThrottle,TargetLapTime,LaneChange,PaceThrottleID)" & _
                    " VALUES(?,?,?,?,?,?)"
                command = New OleDb.OleDbCommand(query, adoConnection)
                command.Parameters.AddWithValue("?", carID)
                command.Parameters.AddWithValue("?", trackID)
                command.Parameters.AddWithValue("?", PCStartThrottle)
                ' TargetLapTime is a Long, so it is added with an explicit Integer type rather
                ' than letting AddWithValue infer the type from the field.
                command.Parameters.Add("?", OleDb.OleDbType.Integer).Value = PCTargetLapTime
                command.Parameters.AddWithValue("?", PCLaneChange)
                command.Parameters.AddWithValue("?", PCThrottle.dRowID)
                command.ExecuteNonQuery()
                command.Dispose()
            Else
                ' Here the SET values come before the WHERE keys, so the parameters are added in a
                ' different order from the INSERT above, following this query's ? marks.
                query = "UPDATE PaceCar SET StartThrottle=?,TargetLapTime=?,LaneChange=?,PaceThrottleID=?" & _
                " WHERE CarID=? AND TrackID=?"
                command = New OleDb.OleDbCommand(query, adoConnection)
                command.Parameters.AddWithValue("?", PCStartThrottle)
                command.Parameters.Add("?", OleDb.OleDbType.Integer).Value = PCTargetLapTime
                command.Parameters.AddWithValue("?", PCLaneChange)
                command.Parameters.AddWithValue("?", PCThrottle.dRowID)
                command.Parameters.AddWithValue("?", carID)
                command.Parameters.AddWithValue("?", trackID)
                result = command.ExecuteNonQuery()
                command.Dispose()
            End If

            adoConnection.Close()
        End If

        adoConnection.Dispose()

    End Sub

    ''' <summary>
    ''' Fills identity, fuel and throttle settings from the DRIVER, CAR and THROTTLE rows with the
    ''' given IDs. Each lookup is independent, so a missing row only defaults its own fields. If the
    ''' database cannot be opened, a separate set of defaults applies: burn rate 10000, tank 100 and
    ''' no profile.
    ''' </summary>
    Public Sub LoadData(ByVal carID As Integer, ByVal driverID As Integer, ByVal throttleID As Integer)
        'Open connection and command objects
        Dim adoConnection As New OleDb.OleDbConnection _
                ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MySettings.DBFile)

        'Open the Database
        Try
            adoConnection.Open()
        Catch ex As Exception

        End Try

        If adoConnection.State = ConnectionState.Open Then
            Dim adad As New OleDb.OleDbDataAdapter("SELECT * FROM DRIVER WHERE ID = ?", adoConnection)
            adad.SelectCommand.Parameters.AddWithValue("?", driverID)
            Dim dtd As New DataTable
            adad.Fill(dtd)
            Dim adac As New OleDb.OleDbDataAdapter("SELECT * FROM CAR WHERE ID = ?", adoConnection)
            adac.SelectCommand.Parameters.AddWithValue("?", carID)
            Dim dtc As New DataTable
            adac.Fill(dtc)
            Dim adat As New OleDb.OleDbDataAdapter("SELECT * FROM THROTTLE WHERE ID = ?", adoConnection)
            adat.SelectCommand.Parameters.AddWithValue("?", throttleID)
            Dim dtt As New DataTable
            adat.Fill(dtt)

            If dtc.Rows.Count > 0 Then
                cRowID = carID
                ' COLOUR is stored as a packed ARGB integer.
                Colour = Color.FromArgb(dtc.Rows(0)("COLOUR"))
                If Not IsDBNull(dtc.Rows(0)("PICTURE")) Then
                    Picture = dtc.Rows(0)("PICTURE")
                Else
                    Picture = ""
                End If
                If Not IsDBNull(dtc.Rows(0)("FUELBURNRATE")) Then
                    ' Burn rates outside 500 to 5000 fall back to 2500; 300 becomes 2500, while
                    ' 4000 is kept.
                    If dtc.Rows(0)("FUELBURNRATE") >= 500 AndAlso dtc.Rows(0)("FUELBURNRATE") <= 5000 Then
                        FuelBurnRate = dtc.Rows(0)("FUELBURNRATE")
                    Else
                        FuelBurnRate = 2500
                    End If
                Else
                    FuelBurnRate = 2500
                End If
                If Not IsDBNull(dtc.Rows(0)("FUELTANKSIZE")) Then
                    ' Tank sizes must be 1 to 100; 0 or 150 become 50.
                    If dtc.Rows(0)("FUELTANKSIZE") > 0 AndAlso dtc.Rows(0)("FUELTANKSIZE") <= 100 Then
                        FuelTankSize = dtc.Rows(0)("FUELTANKSIZE")
                    Else
                        FuelTankSize = 50
                    End If
                Else
                    FuelTankSize = 50
                End If
            Else
                cRowID = -1
                Colour = DefaultColour()
                Picture = ""
                FuelBurnRate = 2500
                FuelTankSize = 50
            End If

            If dtd.Rows.Count > 0 Then
                dRowID = driverID
                If Not IsDBNull(dtd.Rows(0)("NAME")) Then
                    Driver = dtd.Rows(0)("NAME")
                Else
                    ' A null name falls back to "Car " plus the ID, and the spoken name below then
                    ' falls back to that.
                    Driver = "Car " & ID
                End If
                If Not IsDBNull(dtd.Rows(0)("PRONOUNCED")) Then
                    DriverPronouced = dtd.Rows(0)("PRONOUNCED")
                Else
                    DriverPronouced = Driver
                End If
            Else
                dRowID = -1
                Driver = "Car " & ID
                DriverPronouced = Driver
            End If

            If dtt.Rows.Count > 0 Then
                tRowID = throttleID
                ProfileUsed = True
                Dim vcount As Integer
                For vcount = 1 To 16
                    ' Each VALn column must be numeric and within 0 to 63. A null, non-numeric or
                    ' out-of-range value becomes 15 for that slot only.
                    If IsNumeric(dtt.Rows(0)("VAL" & vcount)) Then
                        If dtt.Rows(0)("VAL" & vcount) >= 0 AndAlso dtt.Rows(0)("VAL" & vcount) <= 63 Then
                            ThrottleProfile(vcount) = dtt.Rows(0)("VAL" & vcount)
                        Else
                            ThrottleProfile(vcount) = 15
                        End If
                    Else
                        ThrottleProfile(vcount) = 15
                    End If
                Next
            ElseIf MySettings.FuelLoadEnabled And MySettings.FuelModel = Powerbase.FuelModelThrottle Then
                ' With no stored profile but the throttle fuel model active, a ramp is used
                ' instead. It starts at 5, rises about 5 per slot to 63 at slot 12 and holds
                ' there, so UpdateThrottleProfile still has a profile to send.
                tRowID = -1
                ProfileUsed = True
                ThrottleProfile(1) = 5
                ThrottleProfile(2) = 10
                ThrottleProfile(3) = 16
                ThrottleProfile(4) = 21
                ThrottleProfile(5) = 26
                ThrottleProfile(6) = 32
                ThrottleProfile(7) = 37
                ThrottleProfile(8) = 42
                ThrottleProfile(9) = 47
                ThrottleProfile(10) = 52
                ThrottleProfile(11) = 58
                ThrottleProfile(12) = 63
                ThrottleProfile(13) = 63
                ThrottleProfile(14) = 63
                ThrottleProfile(15) = 63
                ThrottleProfile(16) = 63
            Else
                tRowID = -1
                ' With ProfileUsed False, Reset and the Pitlane setter skip UpdateThrottleProfile.
                ProfileUsed = False
            End If

            adoConnection.Close()
            dtc.Dispose()
            adac.Dispose()
            dtd.Dispose()
            adad.Dispose()
        Else
            cRowID = -1
            dRowID = -1
            tRowID = -1
            Colour = DefaultColour()
            Driver = "Car " & ID
            DriverPronouced = Driver
            Picture = ""
            ' These defaults apply only when the database is unreachable and differ from the
            ' row-missing defaults of 2500 and 50.
            FuelBurnRate = 10000
            FuelTankSize = 100
            ProfileUsed = False
        End If

        adoConnection.Dispose()

        ' Runs after this connection is disposed, since LoadPaceCarSettings opens its own. It is
        ' keyed on cRowID, which is -1 when the car row was absent.
        If PaceCar Then
            LoadPaceCarSettings(cRowID, MySettings.Track)
        End If

    End Sub

    ''' <summary>
    ''' Formats the latest lap as seconds:milliseconds. 12345 ms gives Int(12.345) = 12 and 12345 -
    ''' 12000 = 345, so 12:345, while 9050 gives 9:050. A LapCount of 0 or -1 shows 0:000.
    ''' </summary>
    Public ReadOnly Property LastLapTimeStr() As String
        Get
            Dim NewTime As String

            If LapCount > 0 Then
                NewTime = Int(LapTime(LapCount) / 1000) & ":" & _
                    Format(LapTime(LapCount) - (Int(LapTime(LapCount) / 1000) * 1000), "000")
            Else
                NewTime = "0:000"
            End If

            Return NewTime
        End Get
    End Property

    ''' <summary>
    ''' Needs no lap guard because BestLapTime returns 0 without laps, which formats as 0:000.
    ''' </summary>
    Public ReadOnly Property BestLapTimeStr() As String
        Get
            Dim NewTime As String
            NewTime = Int(BestLapTime / 1000) & ":" & _
                    Format(BestLapTime - (Int(BestLapTime / 1000) * 1000), "000")

            Return NewTime
        End Get
    End Property

    ''' <summary>
    ''' LapCount is -1 after Reset until the first crossing; this shows that as 0.
    ''' </summary>
    Public ReadOnly Property LastLapStr() As String
        Get
            Dim NewLap As String

            If LapCount > 0 Then
                NewLap = LapCount
            Else
                NewLap = 0
            End If

            Return NewLap
        End Get
    End Property

#End Region

#Region "Race Methods"

    ''' <summary>
    ''' Default indexed property giving how far this car trails PrevCar. On equal laps it subtracts
    ''' the two LapEnd clocks at that lap. When PrevCar has more laps, each missing lap costs this
    ''' car's BestLapTime. Each car's partial progress, A2Count * 104 capped at its own best lap, is
    ''' then added for PrevCar and subtracted for this car.
    ''' </summary>
    Default Public ReadOnly Property RaceDifferenceStr(ByVal PrevCar As Car) As String
        Get
            Dim NewTime As String
            Dim TimeDiff As Long

            If PrevCar.LapCount <= 0 Then
                TimeDiff = 0
            ElseIf LapCount = PrevCar.LapCount AndAlso LapCount > 0 Then
                TimeDiff = LapEnd(LapCount) - PrevCar.LapEnd(LapCount)
            ElseIf PrevCar.LapCount > LapCount Then
                ' For example, 5 laps against 7 with a best lap of 8000 gives 16000. PrevCar's
                ' A2Count of 20 adds 2080 and this car's A2Count of 10 removes 1040, so 17040
                ' shows as -17:040.
                For i As Integer = LapCount + 1 To PrevCar.LapCount
                    TimeDiff = TimeDiff + BestLapTime
                Next
                ' In a TypeGRP race, the partial-progress terms only apply to a car still below
                ' MySettings.RaceLimit laps.
                If Race.RaceType = RaceControl.RaceTypes.TypeGRP Then
                    If PrevCar.LapCount < MySettings.RaceLimit Then
                        TimeDiff = TimeDiff + Math.Min(PrevCar.BestLapTime, PrevCar.A2Count * 104)
                    End If
                    If LapCount < MySettings.RaceLimit Then
                        TimeDiff = TimeDiff - Math.Min(BestLapTime, A2Count * 104)
                    End If
                Else
                    TimeDiff = TimeDiff + Math.Min(PrevCar.BestLapTime, PrevCar.A2Count * 104)
                    TimeDiff = TimeDiff - Math.Min(BestLapTime, A2Count * 104)
                End If
            Else
                ' This car is ahead on laps, so no gap is shown.
                TimeDiff = 0
            End If
            ' Zero or negative gaps show 0:000, so a car ahead on the clock gets no minus sign.
            If TimeDiff <= 0 Then
                NewTime = "0:000"
            Else
                NewTime = "-" & Int(TimeDiff / 1000) & ":" & _
                    Format(TimeDiff - (Int(TimeDiff / 1000) * 1000), "000")
            End If

            Return NewTime
        End Get
    End Property

    ''' <summary>
    ''' Compares best laps only: 8250 against 8000 gives -0:250, while an equal or faster best shows
    ''' 0:000.
    ''' </summary>
    Public ReadOnly Property QualifyDifferenceStr(ByVal prevcar As Car) As String
        Get
            Dim NewTime As String
            Dim TimeDiff As Long = BestLapTime - prevcar.BestLapTime
            If TimeDiff > 0 Then
                NewTime = "-" & Int(TimeDiff / 1000) & ":" & Format(TimeDiff - (Int(TimeDiff / 1000) * 1000), "000")
            Else
                NewTime = "0:000"
            End If

            Return NewTime
        End Get
    End Property

    ''' <summary>
    ''' Returns the raw clock stored at the last crossing, not a difference from LapEnd(0).
    ''' </summary>
    Public ReadOnly Property TotalTime() As Long
        Get
            If LapCount > 0 Then
                Return LapEnd(LapCount)
            Else
                Return 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Minimum over laps 1 to LapCount. Newtime starts at 0, and Newtime = Nothing tests for 0, so
    ''' the first lap seeds the minimum; laps of 8100, 7950 and 8020 give 7950.
    ''' </summary>
    Public ReadOnly Property BestLapTime() As Long
        Get
            Dim Newtime As Long
            Dim ltime As Long

            If LapCount > 0 Then
                For i As Integer = 1 To LapCount
                    ltime = LapTime(i)
                    If ltime < Newtime Or Newtime = Nothing Then Newtime = ltime
                Next
            Else
                Newtime = 0
            End If
            Return Newtime
        End Get
    End Property

    ''' <summary>
    ''' Maximum over laps 1 to LapCount, seeded from the first lap the same way as BestLapTime.
    ''' </summary>
    Public ReadOnly Property WorstLapTime() As Long
        Get
            Dim Newtime As Long
            Dim ltime As Long

            If LapCount > 0 Then
                For i As Integer = 1 To LapCount
                    ltime = LapTime(i)
                    If ltime > Newtime Or Newtime = Nothing Then Newtime = ltime
                Next
            Else
                Newtime = 0
            End If
            Return Newtime
        End Get
    End Property

    ''' <summary>
    ''' VB's / yields a Double that is rounded when stored in the Long; 10001 over 3 laps gives
    ''' 3333.67, returned as 3334.
    ''' </summary>
    Public ReadOnly Property AveLapTime() As Long
        Get
            Dim sumTime As Long
            Dim Newtime As Long

            If LapCount > 0 Then
                For i As Integer = 1 To LapCount
                    sumTime = sumTime + LapTime(i)
                Next

                Newtime = sumTime / LapCount
            Else
                Newtime = 0
            End If
            Return Newtime
        End Get

    End Property

    ''' <summary>
    ''' Returns the lap number of the fastest lap. The strict &lt; keeps the earliest of equal laps,
    ''' and no laps gives 0.
    ''' </summary>
    Public ReadOnly Property BestLap() As Integer
        Get
            Dim NewLap As Integer
            Dim Newtime As Long
            Dim ltime As Long

            If LapCount > 0 Then
                For i As Integer = 1 To LapCount
                    ltime = LapTime(i)
                    If ltime < Newtime Or Newtime = Nothing Then
                        Newtime = ltime
                        NewLap = i
                    End If
                Next
            Else
                NewLap = Nothing
            End If
            Return NewLap
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 for lap 0, negative laps or laps not yet completed, so callers may pass LapCount
    ''' even while it is 0 or -1.
    ''' </summary>
    Public ReadOnly Property LapTime(ByVal lap As Integer) As Long
        Get
            If lap > 0 AndAlso LapCount >= lap Then
                Return (LapEnd(lap) - LapEnd(lap - 1))
            Else
                Return 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Prepares the car for a new session from the values LoadData set. It clears the per-lap
    ''' arrays, refills the tank and clears pit and fuel flags. It then pushes enable, pace-car and
    ''' throttle state through MainPB.
    ''' </summary>
    Public Sub Reset()
        StartPosition = ID
        Dim vcount As Integer
        ' -1 means no crossing yet. The first LineCrossing lifts it to 0 and stores the start
        ' clock in LapEnd(0), so lap 1 is timed from there.
        LapCount = -1
        For vcount = 0 To 999
            LapEnd(vcount) = 0
            LapFuel(vcount) = 0
            PitTime(vcount) = 0
            FuelEnd(vcount) = 0
        Next
        For vcount = 1 To 16
            CalcProfile(vcount) = 0
        Next
        CalcThrottle = 0
        A2Count = 0
        ' StartFuel 100 with a 50 tank gives 50; StartFuel 60 gives 30.
        Fuel = StartFuel * FuelTankSize / 100
        ' Goes through the property, so a car left in the pit gets the pit-exit trace and throttle
        ' update. The count is zeroed only afterwards.
        Pitlane = False
        p_PitlaneCount = 0
        RefuelStopCount = 0
        RefuelGoCount = 0
        FuelFull = True
        FuelLow = False
        FuelEmpty = False
        RecordingLap = False
        RecordNextLap = False
        PenaltyCount = 0
        ' Unknown makes the next UpdateFuelLights call send its lights whatever the level.
        PLLightState = LightState.Unknown
        ' Runs after FuelFull is set True, so starting with a full tank plays no fuel-full sound.
        UpdateFuelGauge()
        MainPB.EnableCar(Me)
        If PaceCar = True Then
            PCThrottleVariance = 0
            CounterControl.Text = 0
            MainPB.EnablePaceCar(Me)
            MainPB.SetPaceCarSpeed(Me, PCStartThrottle)
            MainPB.SetPaceCarLC(Me, PCLaneChange)
        Else
            CounterControl.Text = 0
            MainPB.DisablePaceCar(Me)
        End If
        MainPB.UpdateThrottle(Me)
        ' The throttle profile is sent only to ordinary cars; pace-car throttle here goes through
        ' SetPaceCarSpeed.
        If ProfileUsed AndAlso Not PaceCar Then MainPB.UpdateThrottleProfile(Me)
    End Sub

    ''' <summary>
    ''' Handles one start/finish crossing. It ends any pit stay, advances throttle recording, closes
    ''' a lap when Race(Me) is true, and for a pace car corrects the speed and restarts playback.
    ''' ltime is the clock at the crossing; ltime 0 with pltime set means the lap is estimated
    ''' instead.
    ''' </summary>
    Public Sub LineCrossing(ByVal ltime As Long, ByVal pltime As Boolean)
        ' Crossing the line ends a pit stay, which logs the exit and adds the pit time.
        Pitlane = False

        ' Recording steps over crossings. The first crossing after arming starts lap 1, and a
        ' later crossing saves after one lap or after lap 2 when RecordTwoLaps is set. This block
        ' comes before the arming block so the crossing that starts recording does not also finish
        ' it.
        If RecordingLap = True Then
            Select Case RecordingLapCount
                Case 2
                    RecordingLap = False
                    My.Forms.PaceCarRecord.StatusText.Text = "Recording complete"
                    My.Forms.PaceCarRecord.SaveRecording()
                Case 1
                    If Not RecordTwoLaps Then
                        RecordingLap = False
                        My.Forms.PaceCarRecord.StatusText.Text = "Recording complete"
                        ' Single-lap recordings copy row 1 into row 2 before saving.
                        For throttle As Integer = 0 To PCThrottle.Count(1) - 1
                            PCThrottle.Value(2, throttle) = PCThrottle.Value(1, throttle)
                        Next
                        My.Forms.PaceCarRecord.SaveRecording()
                    Else
                        RecordingLapCount = 2
                        My.Forms.PaceCarRecord.StatusText.Text = "Recording lap 2 of 2"
                    End If
                Case Else
                    My.Forms.PaceCarRecord.StatusText.Text = "A problem occurred with recording"
            End Select
        End If

        If RecordNextLap = True Then
            My.Forms.PaceCarRecord.StatusText.Text = "Recording lap 1 of 2"
            RecordingLap = True
            RecordingLapCount = 1
            RecordNextLap = False
        End If

        If Race(Me) Then
            ' With no clock but pltime set, CalculateLastLap builds the lap from A2Count.
            If ltime = 0 AndAlso pltime Then
                CalculateLastLap()
                MainPB.TraceFileComment("EVENT: pit lap, ID = " & ID & ", CALC LAP = " & LapTime(LapCount) & "ms")
            Else
                A2Count = 0
                LapCount = LapCount + 1
                ' The raw crossing clock is stored; lap durations come from neighbouring LapEnd
                ' values.
                LapEnd(LapCount) = ltime
                Me.FuelEnd(Me.LapCount) = Fuel
                MainPB.TraceFileComment("EVENT: lap, ID = " & ID & ", CLOCK = " & ltime & ", LAP = " & LapTime(LapCount) & "ms")
            End If
        End If

        If Me.PaceCar = True Then
            If Race(Me) Then
                ' ltime > 0 keeps estimated pit laps out of the speed correction.
                If LapCount > 0 AndAlso ltime > 0 Then
                    ' With a target of 8000, laps over 8400 and under 10400 speed the car up, and
                    ' laps under 7600 slow it down. Laps of 10400 or more, or within 5%, leave the
                    ' offset alone.
                    If LapTime(LapCount) > PCTargetLapTime * 1.05 AndAlso LapTime(LapCount) < PCTargetLapTime * 1.3 Then
                        AdjustPaceCarSpeed(1)
                    ElseIf LapTime(LapCount) < PCTargetLapTime * 0.95 Then
                        AdjustPaceCarSpeed(-1)
                    End If
                End If
                ' Playback restarts only when a stored profile is attached.
                If PCThrottle.dRowID <> Nothing Then RunPaceCar()
            Else
                ' Outside racing the pace car is set to speed 0.
                MainPB.SetPaceCarSpeed(Me, 0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Needs an earlier crossing, so LapCount must be at least 0. With LapEnd at 40000 and A2Count
    ''' at 30, the new LapEnd is 43120, a lap of 3120.
    ''' </summary>
    Private Sub CalculateLastLap()
        If LapCount >= 0 Then
            LapCount = LapCount + 1
            LapEnd(LapCount) = LapEnd(LapCount - 1) + (A2Count * 104)
            A2Count = 0
        End If
    End Sub

    ''' <summary>
    ''' Takes the car's current speed and lane-change flag. A stop with lane change held refuels in
    ''' the pit or queues pit data outside it. Driving away from a long enough pit stop also queues
    ''' pit data. Finally it burns speed / FuelBurnRate and refreshes the gauge and lights.
    ''' </summary>
    Public Sub BurnFuel(ByVal speed As Integer, ByVal lchange As Boolean)

        If lchange AndAlso speed < 10 Then
            'Save pit data to the Queue if the throttle is down
            RefuelStopCount += 1
            ' RefuelTime 3 needs 30 such calls; after that, every further stopped call refuels or
            ' queues again.
            If RefuelStopCount >= MySettings.RefuelTime * 10 Then
                If Pitlane Then
                    'Car is perhaps stopped in pit, so we can refuel
                    Refuel()
                    RefuelGoCount = 0
                Else
                    'Save to the Queue to keep race data
                    If Not PLPB.IsOpen Then
                        ' Queued only while PLPB is not open.
                        Dim newPitData As New PitData(Me, False)
                        Race.PitDataQueue.Produce(newPitData)
                        RaiseEvent PitDataReceived()
                    End If
                End If
            End If
        ElseIf speed >= 10 Then
            'Make sure that a glitch doesn't cause a mess
            RefuelGoCount += 1
            ' Requiring more than five moving calls filters out short glitches, and PLExitSF turns
            ' this exit path off.
            If RefuelGoCount > 5 AndAlso Pitlane AndAlso Not MySettings.PLExitSF Then
                If Not PLPB.IsOpen OrElse PLPB.PowerBaseType = Powerbase.PBType.PitEntry Then
                    ' Only a stop that reached the refuel threshold counts as a pit stop here.
                    If RefuelStopCount >= MySettings.RefuelTime * 10 Then
                        'Save to the Queue to keep race data
                        Dim newPitData As New PitData(Me, False)
                        Race.PitDataQueue.Produce(newPitData)
                        RaiseEvent PitDataReceived()
                    End If
                End If
            End If
        End If
        ' Fuel use is logged for the lap in progress even for pace cars or with fuel load off;
        ' speed 63 at rate 2500 adds 0.0252 per call.
        If Race(Me) Then LapFuel(LapCount + 1) = LapFuel(LapCount + 1) + (speed / FuelBurnRate)

        ' The tank itself drains only for ordinary cars with fuel load enabled.
        If Not PaceCar AndAlso MySettings.FuelLoadEnabled Then Fuel = Fuel - (speed / FuelBurnRate)
        UpdateFuelGauge()
        UpdateFuelLights(False)

    End Sub

    ''' <summary>
    ''' Adds RefuelRate / 10 per call while fuel is above 0 and below the tank, so an empty car is
    ''' not refuelled here. Overshoot is clamped by the UpdateFuelGauge call that follows in
    ''' BurnFuel.
    ''' </summary>
    Private Sub Refuel()
        If Fuel < FuelTankSize AndAlso Fuel > 0 Then
            Fuel = Fuel + (MySettings.RefuelRate / 10)
        End If
    End Sub

    ''' <summary>
    ''' Sorts Fuel into four bands: full (clamped to the tank), above a quarter, a quarter or less,
    ''' and empty (clamped to 0). FuelFull, FuelLow and FuelEmpty latch, so each sound and the empty
    ''' action happen once per entry into a band.
    ''' </summary>
    Private Sub UpdateFuelGauge()
        If Fuel >= FuelTankSize Then
            Fuel = FuelTankSize
            FuelEmpty = False
            FuelLow = False
            If Not FuelFull Then
                PlaySound(SoundPitGo, DriverPronouced)
                FuelFull = True
            End If
            ' Normal bands use a needle colour that contrasts with the chosen background.
            If MySettings.BlackBackground AndAlso FuelControl.Scales(0).Needles(0).BackColor <> Color.White Then
                FuelControl.Scales(0).Needles(0).BackColor = Color.White
            ElseIf Not MySettings.BlackBackground AndAlso FuelControl.Scales(0).Needles(0).BackColor <> Color.Black Then
                FuelControl.Scales(0).Needles(0).BackColor = Color.Black
            End If
        ElseIf Fuel < FuelTankSize AndAlso Fuel > (FuelTankSize / 4) Then
            FuelFull = False
            FuelEmpty = False
            FuelLow = False
            If MySettings.BlackBackground AndAlso FuelControl.Scales(0).Needles(0).BackColor <> Color.White Then
                FuelControl.Scales(0).Needles(0).BackColor = Color.White
            ElseIf Not MySettings.BlackBackground AndAlso FuelControl.Scales(0).Needles(0).BackColor <> Color.Black Then
                FuelControl.Scales(0).Needles(0).BackColor = Color.Black
            End If
        ElseIf Fuel <= (FuelTankSize / 4) AndAlso Fuel > 0 Then
            FuelEmpty = False
            FuelFull = False
            If Not FuelLow Then
                FuelLow = True
                ' The low band turns the needle red once, on entry.
                FuelControl.Scales(0).Needles(0).BackColor = Color.Red
                PlaySound(SoundPitStop, DriverPronouced)
            End If
        ElseIf Fuel <= 0 Then
            Fuel = 0
            FuelFull = False
            FuelLow = True
            If Not FuelEmpty Then
                PlaySound(SoundRaceExit, DriverPronouced)
                FuelEmpty = True
                ' DisableOnEmpty picks the reaction: nothing, a throttle update through MainPB, or
                ' disabling the car.
                Select Case MySettings.DisableOnEmpty
                    Case Powerbase.FuelEmptyIgnore
                        'None
                    Case Powerbase.FuelEmptySlow
                        MainPB.UpdateThrottle(Me)
                    Case Powerbase.FuelEmptyDisable
                        MainPB.DisableCar(Me)
                End Select
            End If
            ' Empty reverses the normal needle colours.
            If MySettings.BlackBackground AndAlso FuelControl.Scales(0).Needles(0).BackColor <> Color.Black Then
                FuelControl.Scales(0).Needles(0).BackColor = Color.Black
            ElseIf Not MySettings.BlackBackground AndAlso FuelControl.Scales(0).Needles(0).BackColor <> Color.White Then
                FuelControl.Scales(0).Needles(0).BackColor = Color.White
            End If
        End If

        ' The needle runs from 0 to 4; 12.5 in a 50 tank shows 1.
        FuelControl.Scales(0).Needles(0).Value = (Fuel / FuelTankSize) * 4
    End Sub

#End Region

#Region "Light Panel Methods"

    ''' <summary>
    ''' Maps fuel to PLPB lights for cars with a positive race position. From three quarters down to
    ''' a quarter it shows three, two or one steady lights. Below that it shows three, two and one
    ''' lights flashing slow, medium and fast. A 50 tank steps at 37.5, 25, 12.5, 8 and 4. Cars
    ''' without a race position, or with fuel at 0, get the lights off.
    ''' </summary>
    Public Sub UpdateFuelLights(Optional force As Boolean = False)
        ' force discards the cached state so the lights are sent even if unchanged.
        If force Then PLLightState = LightState.Unknown

        If Race.RacePosition(Me) > 0 Then
            If Fuel >= FuelTankSize * 0.75 Then
                If PLLightState <> LightState.High Then
                    PLPB.SetPLProCarLights(ID, True, True, True, Powerbase.LightFlash.Off)
                    PLLightState = LightState.High
                End If
            ElseIf Fuel >= FuelTankSize * 0.5 AndAlso Fuel < FuelTankSize * 0.75 Then
                If PLLightState <> LightState.MidHigh Then
                    PLPB.SetPLProCarLights(ID, True, True, False, Powerbase.LightFlash.Off)
                    PLLightState = LightState.MidHigh
                End If
            ElseIf Fuel >= FuelTankSize * 0.25 AndAlso Fuel < FuelTankSize * 0.5 Then
                If PLLightState <> LightState.MidLow Then
                    PLPB.SetPLProCarLights(ID, True, False, False, Powerbase.LightFlash.Off)
                    PLLightState = LightState.MidLow
                End If
            ElseIf Fuel >= FuelTankSize * 0.16 AndAlso Fuel < FuelTankSize * 0.25 Then
                If PLLightState <> LightState.Low3 Then
                    PLPB.SetPLProCarLights(ID, True, True, True, Powerbase.LightFlash.Slow)
                    PLLightState = LightState.Low3
                End If
            ElseIf Fuel > FuelTankSize * 0.08 AndAlso Fuel < FuelTankSize * 0.16 Then
                If PLLightState <> LightState.Low2 Then
                    PLPB.SetPLProCarLights(ID, True, True, False, Powerbase.LightFlash.Medium)
                    PLLightState = LightState.Low2
                End If
            ElseIf Fuel > 0 AndAlso Fuel < FuelTankSize * 0.08 Then
                If PLLightState <> LightState.Low1 Then
                    PLPB.SetPLProCarLights(ID, True, False, False, Powerbase.LightFlash.Fast)
                    PLLightState = LightState.Low1
                End If
            Else
                If PLLightState <> LightState.Off Then
                    PLPB.SetPLProCarLights(ID, False, False, False, Powerbase.LightFlash.Off)
                    PLLightState = LightState.Off
                End If
            End If
        Else
            If PLLightState <> LightState.Off Then
                PLPB.SetPLProCarLights(ID, False, False, False, Powerbase.LightFlash.Off)
                PLLightState = LightState.Off
            End If
        End If
    End Sub

#End Region

#Region "Pace Car Methods"

    ''' <summary>
    ''' Clears the throttle store and arms recording; capture itself starts at the next
    ''' LineCrossing.
    ''' </summary>
    Public Sub StartThrottleRecording(ByVal twoLaps As Boolean)
        PCThrottle.Reset()
        RecordNextLap = True
        RecordTwoLaps = twoLaps
    End Sub

    ''' <summary>
    ''' Each call replaces the playback thread, so one playback runs per car at a time.
    ''' </summary>
    Public Sub RunPaceCar()

        'Close the previous lap's thread
        If PCThread IsNot Nothing AndAlso PCThread.IsAlive Then
            PCThread.Abort()
        End If

        'Initialise the throttle profile
        PCThread = New Thread(AddressOf PacePlay)
        PCThread.Start()

    End Sub

    ''' <summary>
    ''' Replays row 3 of PCThrottle one entry per 100 ms from the crossing that started it, adding
    ''' PCThrottleVariance to each value. It requests 1 ms timer resolution and above-normal
    ''' priority so the sleeps land close to schedule.
    ''' </summary>
    Private Sub PacePlay()

        Dim playstart As Long
        Dim timerdelay As Long = 0
        Dim trackstop As Long
        Dim trackrestart As Long
        Dim trackdelay As Long = 0

        timeBeginPeriod(1)
        Thread.CurrentThread.Priority = System.Threading.ThreadPriority.AboveNormal

        ' Timing is anchored to playstart, so sleep errors do not add up from step to step.
        playstart = timeGetTime

        MainPB.TraceFileComment("Start pace car throttle: ID=" & ID & " at " & Now.ToString("hh:mm:ss.fff"))

        LapThrottlePos = 0

        'Set the first throttle position
        MainPB.SetPaceCar(Me, PCThrottle.Value(3, 0) + PCThrottleVariance, PCThrottle.Modifiers(3, 0))

        'Work out the throttle position every 0.1 seconds
        ' Finally releases the timer resolution also when the next lap's RunPaceCar aborts this.
        Try
            ' Ends at the last entry, on a negative position, or when Race(Me) turns false. Step n
            ' is due (n+1)*100 ms after playstart plus trackdelay. At position 4 with 480 ms
            ' elapsed and no track stop it sleeps 20 ms; a late step skips the sleep.
            Do Until LapThrottlePos < 0 OrElse _
                LapThrottlePos >= PCThrottle.Count(3) - 1 OrElse _
                Race(Me) = False

                'Pause if the track is stopped
                If Race.TrackCall Then
                    ' While a track call lasts, the car is held at 0 throttle. The stopped time is
                    ' added to trackdelay so all later steps shift back by that amount.
                    trackstop = timeGetTime
                    MainPB.SetPaceCar(Me, 0, PCThrottle.Modifiers(3, LapThrottlePos))
                    Do Until Race.TrackCall = False
                        Thread.Sleep(100)
                    Loop
                    trackrestart = timeGetTime
                    trackdelay = trackdelay + (trackrestart - trackstop)
                    MainPB.SetPaceCar(Me, PCThrottle.Value(3, LapThrottlePos) + PCThrottleVariance, PCThrottle.Modifiers(3, LapThrottlePos))
                Else
                    'Work out how long until the next event
                    timerdelay = ((LapThrottlePos + 1) * 100) - (timeGetTime - playstart) + trackdelay

                    'Wait until the next event
                    If timerdelay > 0 Then Thread.Sleep(timerdelay)

                    'Work out the next throttle position
                    LapThrottlePos = LapThrottlePos + 1

                    ' Sends only when the value or modifier changes, so unchanged steps cause no
                    ' call to MainPB.
                    If PCThrottle.Value(3, LapThrottlePos) <> PCThrottle.Value(3, LapThrottlePos - 1) OrElse _
                    PCThrottle.Modifiers(3, LapThrottlePos) <> PCThrottle.Modifiers(3, LapThrottlePos - 1) Then
                        MainPB.SetPaceCar(Me, PCThrottle.Value(3, LapThrottlePos) + PCThrottleVariance, PCThrottle.Modifiers(3, LapThrottlePos))
                    End If
                End If


            Loop

        Finally
            timeEndPeriod(1)
        End Try

        MainPB.TraceFileComment("End pace car throttle: ID=" & ID & " at " & Now.ToString("hh:mm:ss.fff"))

    End Sub

    ''' <summary>
    ''' While a stored profile is being edited, the offset is pinned to 0 instead of accumulating.
    ''' Without a stored profile the offset applies to the constant start throttle, so start
    ''' throttle 20 after two speed-ups runs at 22. With a profile, it is applied at once to the
    ''' current step and PacePlay adds it to later steps.
    ''' </summary>
    Public Sub AdjustPaceCarSpeed(ByVal delta As Integer)
        If PCThrottle.Editing AndAlso PCThrottle.dRowID > 0 Then
            PCThrottleVariance = 0
        Else
            PCThrottleVariance = PCThrottleVariance + delta
        End If
        If PCThrottle.dRowID = Nothing Then
            MainPB.SetPaceCarSpeed(Me, PCStartThrottle + PCThrottleVariance)
        Else
            MainPB.SetPaceCar(Me, PCThrottle.Value(3, LapThrottlePos) + PCThrottleVariance, PCThrottle.Modifiers(3, LapThrottlePos))
        End If
        CounterControl.Text = PCThrottleVariance
    End Sub

#End Region

End Class
