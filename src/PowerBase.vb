''' <summary>
''' Drives a serial link to a race-control unit. Public methods encode commands into small byte
''' frames and queue them, and two background threads started by Open move bytes in each direction.
''' The write thread empties WriteNowQueue completely before sending one item from WriteQueue, so
''' pace-car frames go ahead of other queued work. The read thread parses incoming frames into
''' RaceData, CarData, PitData, TrackCallData and EEPROMData objects, enqueues each on a Race queue
''' and then raises the matching event on that same thread. Close ends both threads by closing the
''' port, because each of their loops runs only while comm.IsOpen. Optional tracing gathers hex text
''' per direction and writes it to a shared file under a lock.
''' </summary>
Public Class Powerbase

    ''' <summary>
    ''' These values are compared with MySettings.DisableOnEmpty. Only FuelEmptySlow changes
    ''' behaviour here: it sends a car with an empty tank to the pit-lane power or profile setting.
    ''' </summary>
    Public Const FuelEmptyIgnore As Integer = 0
    Public Const FuelEmptySlow As Integer = 1
    Public Const FuelEmptyDisable As Integer = 2
    ''' <summary>
    ''' FuelModelPower drives UpdateThrottle, which sends coarse power bits. FuelModelThrottle
    ''' drives UpdateThrottleProfile, which rescales the car's 16-point throttle map.
    ''' </summary>
    Public Const FuelModelPower As Integer = 0
    Public Const FuelModelThrottle As Integer = 1

    ''' <summary>
    ''' DisableCar, EnableCar and SetPaceCar read these fields. When major is 1 or less and minor is
    ''' 7 or less, they send the older frame layouts. Nothing in this class fills the fields in; the
    ''' decoded RAM reply goes into an EEPROMData object instead.
    ''' </summary>
    Public VersionMajor As Integer
    Public VersionMinor As Integer
    Public VersionRelease As Char
    Public PBPro As Boolean

    Public Name As String

    ''' <summary>
    ''' StartRace sends the numeric value of this enum as byte 2 of its start-type frame.
    ''' </summary>
    Public Enum StartType
        Immediate = 0
        Standard = 1
        Random = 2
    End Enum

    ''' <summary>
    ''' Open sets this value. In ReadInput, StartFinish enables race-mode, car-data and RAM
    ''' decoding, while both pit types only produce pit pulses.
    ''' </summary>
    Public Enum PBType
        StartFinish = 1
        PitEntry = 2
        PitEntryExit = 3
        Sector = 4
    End Enum

    ''' <summary>
    ''' Values of this enum are posted through SendReaderMessage and consumed inside the ReadInput
    ''' loop.
    ''' </summary>
    Public Enum ReadMessage
        Reset = 0
    End Enum

    Public Enum LightType
        Red = 1
        Green = 2
        RedGreen = 3
    End Enum

    ''' <summary>
    ''' SetPLProCarLights and SetPLProMainLights map these values to bits 6 and 7 of a light byte:
    ''' Off clears both, Slow sets bit 6, Medium sets bit 7 and Fast sets both.
    ''' </summary>
    Public Enum LightFlash
        Off = 1
        Slow = 2
        Medium = 3
        Fast = 0
    End Enum

    ''' <summary>
    ''' Each event is raised synchronously on the read thread, after its data object has been put on
    ''' the matching Race queue. Handlers therefore run off the UI thread and should take their data
    ''' from that queue.
    ''' </summary>
    Public Event PitDataReceived()
    Public Event CarDataReceived()
    Public Event RaceDataReceived()
    Public Event EEPROMDataReceived()
    Public Event TrackCallDataReceived()

    ''' <summary>
    ''' WriteQueue holds ordinary command frames and WriteNowQueue holds pace-car frames, which the
    ''' write thread sends first. WriteOutput is the only consumer of both queues.
    ''' </summary>
    Public WriteQueue As ProducerConsumer
    Public WriteNowQueue As ProducerConsumer
    ''' <summary>
    ''' This queue carries ReadMessage values to the read thread. SendReaderMessage blocks until the
    ''' read thread has emptied it again.
    ''' </summary>
    Public ReadQueue As ProducerConsumer

    Private comm As New IO.Ports.SerialPort

    ''' <summary>
    ''' While running, this timer re-sends the shadow RAM request every 200 ms (the interval is set
    ''' in New). ReadInput stops it when the RAM reply header arrives.
    ''' </summary>
    Private WithEvents p_eepromrequester As New Timers.Timer

    ' read and write threads
    Private readThread As Threading.Thread
    ''' <summary>
    ''' Both threads loop only while comm.IsOpen, so closing the port is what ends them.
    ''' </summary>
    Private writeThread As Threading.Thread
    ''' <summary>
    ''' Set only by Open. It chooses how ReadInput decodes frames and whether Open asks for the RAM
    ''' contents.
    ''' </summary>
    Private p_powerbasetype As PBType
    ''' <summary>
    ''' Set by Open. When True, a one-byte reader thread is used and the light commands are allowed.
    ''' </summary>
    Private p_plpro As Boolean

    ' variables for serial port io tracing
    Private Shared Trace As Boolean = False
    Private Shared TraceFile As IO.StreamWriter
    Private Shared TraceFileLock As Object
    ''' <summary>
    ''' Per-instance buffers of hex text. The read and write threads fill them, and TraceFileEndLine
    ''' empties them into the file.
    ''' </summary>
    Private TraceReadStr As String
    Private TraceWriteStr As String

    Public ReadOnly Property PowerBaseType As PBType
        Get
            Return p_powerbasetype
        End Get
    End Property

    Public ReadOnly Property PLPro As Boolean
        Get
            Return p_plpro
        End Get
    End Property

    ''' <summary>
    ''' Queues three frames in order: the parameter frame, the frame that enables the race mode, and
    ''' the track-call type frame. Byte 3 of the first frame holds one bit per flag, from
    ''' falsestartcheck in bit 0 to endlastlap in bit 4; with all five True it is &amp;H1F. A race
    ''' type other than TypeGRP or TypeEND leaves bytes 1, 4 and 5 at zero in the first frame and
    ''' byte 2 at zero in the second.
    ''' </summary>
    Public Sub SetRaceMode(ByVal racetype As RaceControl.RaceTypes, ByVal duration As Integer, ByVal falsestartcheck As Boolean, ByVal startpowercut As Boolean, _
                           ByVal endpowercut As Boolean, ByVal endpowerslow As Boolean, ByVal endlastlap As Boolean)
        Dim data As WriteData

        ' set race mode:
        ' race type
        ' distance/duration
        ' settings (false start check etc)

        ' race mode parameters
        data = New WriteData(6, "Race mode parameters")
        data.Buffer(0) = &HC0
        data.Buffer(2) = &H3
        ' settings
        data.Buffer(3) = 0
        data.Buffer(3) = BitHandling.BitSet(data.Buffer(3), 0, falsestartcheck)
        data.Buffer(3) = BitHandling.BitSet(data.Buffer(3), 1, startpowercut)
        data.Buffer(3) = BitHandling.BitSet(data.Buffer(3), 2, endpowercut)
        data.Buffer(3) = BitHandling.BitSet(data.Buffer(3), 3, endpowerslow)
        data.Buffer(3) = BitHandling.BitSet(data.Buffer(3), 4, endlastlap)
        Select Case racetype
            Case RaceControl.RaceTypes.TypeGRP
                data.Buffer(1) = 0
                ' duration
                data.Buffer(4) = Val("&H" & Int(duration / 100))
                data.Buffer(5) = Val("&H" & duration - Int(duration / 100) * 100)

            Case RaceControl.RaceTypes.TypeEND
                data.Buffer(1) = 1
                ' endurance (min/10)mins
                data.Buffer(4) = Val("&H" & Int(duration / 10))
                data.Buffer(5) = Val("&H" & duration * 10 - Int(duration / 10) * 100)

        End Select
        ' All three frames share WriteQueue, so the write thread sends them in the order they are
        ' produced here.
        WriteQueue.Produce(data)

        ' enable race mode
        data = New WriteData(3, "Enable race mode")
        data.Buffer(0) = &HB0
        data.Buffer(1) = 0
        Select Case racetype
            Case RaceControl.RaceTypes.TypeGRP
                ' grand prix
                data.Buffer(2) = 0
            Case RaceControl.RaceTypes.TypeEND
                ' endurance
                data.Buffer(2) = 1
        End Select
        WriteQueue.Produce(data)

        ' track call bits
        data = New WriteData(3, "Set track call type")
        data.Buffer(0) = &HB0
        data.Buffer(1) = 8
        ' Byte 2 is 1 when MySettings.TrackCallBit is set and 0 otherwise.
        If MySettings.TrackCallBit = True Then
            data.Buffer(2) = 1
        Else
            data.Buffer(2) = 0
        End If
        WriteQueue.Produce(data)

    End Sub

    Public Sub StartRace(ByVal stype As StartType)
        Dim data As WriteData

        ' startlight type command
        data = New WriteData(3, "Set start type")
        data.Buffer(0) = &HB0
        data.Buffer(1) = &H10
        ' Hex turns the enum into a hex string ("0", "1" or "2"). Storing that string in the byte
        ' converts it back to the same number.
        data.Buffer(2) = Hex(stype)
        WriteQueue.Produce(data)

        ' start race command
        data = New WriteData(3, "Start race")
        data.Buffer(0) = &HB0
        data.Buffer(1) = 1
        data.Buffer(2) = 0
        WriteQueue.Produce(data)


    End Sub

    Public Sub StopRace()
        Dim data As WriteData

        ' startlights on command
        data = New WriteData(3, "Stop race")
        ' Uses the same &HB0 command as start, pause and resume; only byte 1 differs (2 here, 1
        ' for start, 3 for pause, 4 for resume).
        data.Buffer(0) = &HB0
        data.Buffer(1) = 2
        data.Buffer(2) = 0
        WriteQueue.Produce(data)
    End Sub

    Public Sub PauseRace()
        Dim data As WriteData

        ' pause race command
        data = New WriteData(3, "Pause race (track call)")
        data.Buffer(0) = &HB0
        data.Buffer(1) = 3
        data.Buffer(2) = 0
        WriteQueue.Produce(data)
    End Sub

    Public Sub ResumeRace()
        Dim data As WriteData

        ' resume race command
        data = New WriteData(3, "Resume race")
        data.Buffer(0) = &HB0
        data.Buffer(1) = 4
        data.Buffer(2) = 0
        WriteQueue.Produce(data)
    End Sub

    Public Sub DisableCar(ByVal c As Car)
        Dim data As WriteData

        If c Is Nothing Then
            ' no car object supplied, probably a progress error
            Exit Sub
        End If

        data = New WriteData(3, "Disable car, ID = " & c.ID)
        ' Old layout: one frame to &HB0 carrying a car bitmask, so car ID 3 sets bit 2 (value 4).
        ' Newer layout: the car ID goes into the low hex digit of byte 0 and the state into byte
        ' 2, where 1 disables the car.
        If VersionMajor <= 1 AndAlso VersionMinor <= 7 Then
            data.Buffer(0) = &HB0
            data.Buffer(1) = 14
            data.Buffer(2) = 0
            data.Buffer(2) = BitHandling.BitSet(data.Buffer(2), c.ID - 1, True)
        Else
            ' Val("&HB" & 3) gives &HB3, so the car ID becomes the low hex digit of the command
            ' byte.
            data.Buffer(0) = Val("&HB" & c.ID)
            data.Buffer(1) = 14
            data.Buffer(2) = 1
        End If
        WriteQueue.Produce(data)
    End Sub

    Public Sub EnableCar(ByVal c As Car)
        Dim data As WriteData

        If c Is Nothing Then
            ' no car object supplied, probably a progress error
            Exit Sub
        End If

        data = New WriteData(3, "Enable car, ID = " & c.ID)
        ' Uses the same two layouts as DisableCar. The old one sends sub-command 15 with the same
        ' bitmask; the newer one sends sub-command 14 with byte 2 cleared.
        If VersionMajor <= 1 AndAlso VersionMinor <= 7 Then
            data.Buffer(0) = &HB0
            data.Buffer(1) = 15
            data.Buffer(2) = 0
            data.Buffer(2) = BitHandling.BitSet(data.Buffer(2), c.ID - 1, True)
        Else
            data.Buffer(0) = Val("&HB" & c.ID)
            data.Buffer(1) = 14
            data.Buffer(2) = 0
        End If
        WriteQueue.Produce(data)
    End Sub

    Public Sub DisablePaceCar(ByVal c As Car)
        Dim data As WriteData

        If c Is Nothing Then
            ' no car object supplied, probably a progress error
            Exit Sub
        End If

        data = New WriteData(3, "Disable pace car, ID = " & c.ID)
        ' Byte 2 is 0 to switch pace-car mode off; EnablePaceCar sends &H80 with the same command.
        data.Buffer(0) = Val("&HB" & c.ID)
        data.Buffer(1) = 11 'set PC mode
        data.Buffer(2) = 0
        WriteQueue.Produce(data)
    End Sub

    Public Sub EnablePaceCar(ByVal c As Car)
        Dim data As WriteData

        If c Is Nothing Then
            ' no car object supplied, probably a progress error
            Exit Sub
        End If

        data = New WriteData(3, "Enable pace car, ID = " & c.ID)
        data.Buffer(0) = Val("&HB" & c.ID)
        data.Buffer(1) = 11 'set PC mode
        data.Buffer(2) = &H80
        WriteQueue.Produce(data)
    End Sub

    Public Sub SetPaceCarSpeed(ByVal c As Car, ByVal speed As Integer)
        Dim data As WriteData

        If c Is Nothing Then
            ' no car object supplied, probably a progress error
            Exit Sub
        End If

        ' The trace comment records the speed as passed in, but the value sent and stored on the
        ' car is clamped to 0..63, because only six bits carry it. For example, 80 becomes 63 and
        ' -5 becomes 0.
        data = New WriteData(3, "Pace car speed, ID = " & c.ID & ", SPEED = " & speed)
        data.Buffer(0) = Val("&HB" & c.ID)
        data.Buffer(1) = 13 ' pace car speed
        If speed < 0 Then speed = 0
        If speed > 63 Then speed = 63
        data.Buffer(2) = speed
        ' WriteNowQueue lets this frame go out before anything still waiting in WriteQueue.
        WriteNowQueue.Produce(data)
        c.PCSpeedChangeTime = Now()
        c.PCSpeedChangeValue = speed
    End Sub

    Public Sub SetPaceCarLC(ByVal c As Car, ByVal lc As Boolean)
        Dim data As WriteData

        If c Is Nothing Then
            ' no car object supplied, probably a progress error
            Exit Sub
        End If

        data = New WriteData(3, "Pace car lane change, ID = " & c.ID & ", LC = " & lc.ToString)
        data.Buffer(0) = Val("&HB" & c.ID)
        data.Buffer(1) = 12 ' pace car lane change
        ' Lane change is carried in bit 6 (&H40) of byte 2.
        If lc = True Then
            data.Buffer(2) = &H40
        Else
            data.Buffer(2) = &H0
        End If
        WriteNowQueue.Produce(data)
    End Sub

    ''' <summary>
    ''' Bit 0 of modifiers is the lane-change flag; no other bit of modifiers is read here.
    ''' </summary>
    Public Sub SetPaceCar(ByVal c As Car, ByVal speed As Integer, ByVal modifiers As Byte)
        Dim data As WriteData
        Dim lc As Boolean

        If c Is Nothing Then
            ' no car object supplied, probably a progress error
            Exit Sub
        End If

        data = New WriteData(3, "Pace car speed, ID = " & c.ID & ", SPEED = " & speed & ", LC = " & lc.ToString)

        lc = BitHandling.IsBitSet(modifiers, 0)

        ' Older firmware gets two separate frames through SetPaceCarSpeed and SetPaceCarLC, and
        ' this data object is not queued. Newer firmware gets one frame with the speed in bits 0
        ' to 5 and lane change in bit 6: speed 40 with lane change gives 40 + 64 = 104.
        If VersionMajor <= 1 AndAlso VersionMinor <= 7 Then
            ' older powerbase firmware
            SetPaceCarSpeed(c, speed)
            SetPaceCarLC(c, lc)
        Else
            data.Buffer(0) = Val("&HB" & c.ID)
            data.Buffer(1) = 15 ' pace car speed
            If speed < 0 Then speed = 0
            If speed > 63 Then speed = 63
            data.Buffer(2) = speed
            data.Buffer(2) = BitHandling.BitSet(data.Buffer(2), 6, lc)
            WriteNowQueue.Produce(data)
            c.PCSpeedChangeTime = Now()
            c.PCSpeedChangeValue = speed
        End If
    End Sub

    Public Sub UpdateThrottleProfile(ByVal c As Car)
        ' Only indices 1 to 16 are used; index 0 stays zero and is never sent.
        Dim TempProfile(16) As Integer
        Dim value As Integer
        Dim i As Integer
        Dim p As Integer
        Dim Data As WriteData

        If c Is Nothing Then
            ' no car object supplied, probably a progress error
            Exit Sub
        End If

        ' are we using a custom profile on this car, if not, we don't need to do anything
        If c.ProfileUsed = False Then Exit Sub

        ' Under FuelModelThrottle, the pit lane or an empty tank under FuelEmptySlow uses the
        ' FuelPitlane scale. Otherwise, with fuel load enabled, the scale rises as fuel is burned.
        ' Every other case copies the car's own profile unchanged.
        If MySettings.FuelModel = SSDConsole.Powerbase.FuelModelThrottle Then

            ' figure out which throttle profile to use based on fuel status
            ' the settings are matched with the required power of the standard profile
            ' Just in case here are the throttle settings and the required power for that setting
            ' Console                    Standard profile
            ' 0% profile = pitstop       0% power
            ' 25% profile = 50% profile  50% power
            ' 50% profile = 75% profile  75% power
            ' 75% profile = 100% profile 100% power
            ' 
            If c.Pitlane OrElse (c.FuelEmpty And MySettings.DisableOnEmpty = FuelEmptySlow) Then
                ' Pit lane, or an empty tank with DisableOnEmpty FuelEmptySlow, uses
                ' the FuelPitlane profile.
                p = MySettings.FuelPitlane
                CalculateProfile(c.ThrottleProfile, TempProfile, p)
            ElseIf MySettings.FuelLoadEnabled Then
                ' The scale runs from Fuel100 with a full tank up to 100 with an empty one. With
                ' Fuel100 = 80 and half a tank: 80 + 0.5 * 20 = 90. The result is rounded when
                ' stored in the Integer p.
                p = MySettings.Fuel100 + ((1 - (c.Fuel / c.FuelTankSize)) * (100 - MySettings.Fuel100))
                CalculateProfile(c.ThrottleProfile, TempProfile, p)

            Else
                ' build profile using current values
                For i = 1 To 16
                    TempProfile(i) = c.ThrottleProfile(i)
                Next i
            End If

        Else

            ' build profile using current values
            For i = 1 To 16
                TempProfile(i) = c.ThrottleProfile(i)
            Next i

        End If

        ' send down any changes to the car
        For i = 1 To 16
            ' c.CalcProfile caches the map last sent. On the first differing point the whole
            ' 16-point map is sent and the loop stops. So one call queues at most one 19-byte
            ' frame, and an unchanged map sends nothing.
            If Not TempProfile(i) = c.CalcProfile(i) Then
                Data = New WriteData(19, "Throttle map, ID = " & c.ID)
                ' Three header bytes are followed by the 16 map values in Buffer(3) to Buffer(18).
                ' The cache is updated as each value is copied.
                Data.Buffer(0) = Val("&HC" & c.ID) ' this is the command to change throttle curve
                Data.Buffer(1) = &H10
                Data.Buffer(2) = &H10
                For value = 1 To 16
                    Data.Buffer(value + 2) = TempProfile(value)
                    c.CalcProfile(value) = TempProfile(value)
                Next
                WriteQueue.Produce(Data)
                ' Asks for the RAM contents again, so the map now stored in the unit is reported
                ' back through EEPROMDataReceived.
                GetEEPROMData()
                Exit For
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Maps a percentage to bits 0 to 2: 50 gives 001, 75 gives 010, 88 gives 011 and 100 gives
    ''' 000. Any other value returns a unchanged; for the zero byte UpdateThrottle passes, that
    ''' equals the result for 100.
    ''' </summary>
    Private Function SetPowerBits(ByVal a As Byte, ByVal power As Integer) As Byte
        ' set two power control bits
        Dim ret As Byte

        ret = a
        Select Case power
            Case 50
                ret = BitHandling.BitSet(ret, 0, True)
                ret = BitHandling.BitSet(ret, 1, False)
                ret = BitHandling.BitSet(ret, 2, False)

            Case 75
                ret = BitHandling.BitSet(ret, 0, False)
                ret = BitHandling.BitSet(ret, 1, True)
                ret = BitHandling.BitSet(ret, 2, False)

            Case 88 'Changed a hack so cars truely not cappped at 75 % of 100% powerbase signal.
                ret = BitHandling.BitSet(ret, 0, True)
                ret = BitHandling.BitSet(ret, 1, True)
                ret = BitHandling.BitSet(ret, 2, False)

            Case 100
                ret = BitHandling.BitSet(ret, 0, False)
                ret = BitHandling.BitSet(ret, 1, False)
                ret = BitHandling.BitSet(ret, 2, False)
        End Select
        SetPowerBits = ret
    End Function

    ''' <summary>
    ''' Builds one control byte per car and queues it only when it differs from c.CalcThrottle, so
    ''' repeated calls with an unchanged state send nothing.
    ''' </summary>
    Public Sub UpdateThrottle(ByVal c As Car)
        Dim data As WriteData
        Dim relfuel As Decimal
        Dim db As Byte

        If c Is Nothing Then
            ' no car object supplied, probably a progress error
            Exit Sub
        End If

        db = 0
        ' A pace car ignores all fuel and brake settings: full power plus bit 4 gives the byte
        ' &H10.
        If c.PaceCar Then
            db = SetPowerBits(db, 100)
            db = BitHandling.BitSet(db, 3, False)
            db = BitHandling.BitSet(db, 4, True)
            db = BitHandling.BitSet(db, 5, False)
            db = BitHandling.BitSet(db, 6, False)
            db = BitHandling.BitSet(db, 7, False)
        Else

            ' send power settings 0 to 3
            If MySettings.FuelModel = SSDConsole.Powerbase.FuelModelPower Then
                ' fuel modelling enabled
                If c.Pitlane OrElse (c.FuelEmpty And MySettings.DisableOnEmpty = FuelEmptySlow) Then
                    ' send car to pit
                    db = SetPowerBits(db, MySettings.FuelPitlane)

                Else
                    ' determine correct power setting
                    If MySettings.FuelLoadEnabled Then
                        ' load fuel enabled, choose power setting
                        relfuel = c.Fuel / c.FuelTankSize
                        ' Fuel fraction brackets: Fuel0 applies up to a quarter tank, 0.3 of a
                        ' tank falls in the Fuel25 branch, and a full tank (1.0) reaches the last
                        ' branch and uses Fuel75.
                        If relfuel <= 0.25 Then
                            db = SetPowerBits(db, MySettings.Fuel0)
                        ElseIf relfuel > 0.25 AndAlso relfuel <= 0.5 Then
                            db = SetPowerBits(db, MySettings.Fuel25)
                        ElseIf relfuel > 0.5 AndAlso relfuel <= 0.75 Then
                            db = SetPowerBits(db, MySettings.Fuel50)
                        Else
                            db = SetPowerBits(db, MySettings.Fuel75)
                        End If

                    Else
                        ' fuel load calculation disabled, full power
                        db = SetPowerBits(db, 100)

                    End If
                End If

            Else
                ' fuel modelling disabled, full power
                db = SetPowerBits(db, 100)

            End If

            ' bit 3 = flag to indicate that we are modelling fuel, only if custom profile
            If c.ProfileUsed Then
                db = BitHandling.BitSet(db, 3, True)
            Else
                db = BitHandling.BitSet(db, 3, False)
            End If

            ' bit 4 = dynamic braking
            db = BitHandling.BitSet(db, 4, MySettings.DynamicBrake)

            ' bit 5 and 6 = 2 bit value to indicate how the powerbase should handle the brake
            ' trigger, dependent on whether we are using LAP or PWR mode and if brake enabled.
            ' 00 = default (normal)
            ' 01 = active
            ' 10 = ignore button
            ' 11 = ignore button, and set power to zero
            Select Case MySettings.BrakeButton
                ' Brake setting 1 sets bit 5 (&H20) and setting 2 sets bit 6 (&H40).
                Case 1
                    db = BitHandling.BitSet(db, 5, True)
                    db = BitHandling.BitSet(db, 6, False)
                Case 2
                    db = BitHandling.BitSet(db, 5, False)
                    db = BitHandling.BitSet(db, 6, True)
                Case 3
                    db = BitHandling.BitSet(db, 5, False)
                    db = BitHandling.BitSet(db, 6, False)
            End Select

        End If

        ' reset top bit to ensure it's not set
        db = BitHandling.BitSet(db, 7, False)

        ' compare saved to newly calculated
        If Not db = c.CalcThrottle Then
            ' save and send
            c.CalcThrottle = db
            data = New WriteData(3, "Throttle settings, ID = " & c.ID)
            ' As with the other per-car commands, the car ID goes in the low hex digit of the
            ' first byte.
            data.Buffer(0) = Val("&HB" & c.ID)
            data.Buffer(1) = 5 'throttle control flag
            data.Buffer(2) = db
            WriteQueue.Produce(data)
        End If
    End Sub

    ''' <summary>
    ''' Creates only the queues and the stopped timer. No port is opened and no thread exists until
    ''' Open runs.
    ''' </summary>
    Public Sub New()
        ' set some default values
        p_eepromrequester.Interval = 200
        p_eepromrequester.Stop()

        ' setup producer/consumer queue for writing to the powerbase
        WriteQueue = New ProducerConsumer
        WriteNowQueue = New ProducerConsumer

        ' setup producer/consumer queue for actions sent to read thread
        ReadQueue = New ProducerConsumer

        ' setup serial port tracing vars
        Trace = False
        If TraceFileLock Is Nothing Then TraceFileLock = New Object
    End Sub

    ''' <summary>
    ''' An empty port name, or a failure in comm.Open, shows a message and returns without starting
    ''' any thread. Commands queued afterwards then stay in the queues unsent.
    ''' </summary>
    Public Sub Open(ByVal portname As String, ByVal pbtype As PBType, ByVal plproflag As Boolean)
        ' open serial device
        If portname.Length = 0 Then
            MsgBox("Please define the serial port with the settings menu")
            Exit Sub
        End If

        ' set class variables
        p_powerbasetype = pbtype
        p_plpro = plproflag

        ' set communcation parameters
        comm.PortName = portname
        ' Sets 38400 baud, 8 data bits, no parity, one stop bit and no handshake. The 100 ms
        ' timeouts bound how long ReadByte and Write can block.
        comm.BaudRate = 38400
        comm.StopBits = IO.Ports.StopBits.One
        comm.Parity = IO.Ports.Parity.None
        comm.DataBits = 8
        comm.Handshake = IO.Ports.Handshake.None
        comm.ReadTimeout = 100
        comm.WriteTimeout = 100


        ' open communication channel
        Try
            comm.Open()
        Catch ex As Exception
            MsgBox("There was a problem connecting to the serial port " & portname & ": " & ex.Message)
            Exit Sub
        End Try
        If comm.IsOpen() = True Then
            TraceFileComment("Serial Port is opened on " & portname)
        End If

        ' Drops any bytes received before this point, so the parser starts on fresh data.
        comm.DiscardInBuffer()

        ' start read thread
        If PLPro Then
            ' A PLPro link uses a one-byte protocol and so gets its own reader. The write thread
            ' is the same for both kinds of link.
            readThread = New Threading.Thread(New Threading.ThreadStart(AddressOf ReadInputPLPro))
        Else
            readThread = New Threading.Thread(New Threading.ThreadStart(AddressOf ReadInput))
        End If
        ' Thread names matter for tracing. TraceFileEndLine writes buffered bytes only for threads
        ' named "SF.Read", "SF.Write", "PL.Read" or "PL.Write", so Name should be "SF" or "PL"
        ' when tracing is used.
        readThread.Name = Name & ".Read"
        readThread.Start()

        ' start write thread
        writeThread = New Threading.Thread(New Threading.ThreadStart(AddressOf WriteOutput))
        writeThread.Name = Name & ".Write"
        writeThread.Start()

        PBPro = False

        ' Only the start/finish unit is asked for its RAM, and ReadInput decodes the RAM reply
        ' only for that type.
        If PowerBaseType = PBType.StartFinish Then
            ' get eeprom and ram background data
            GetEEPROMData()
        End If

    End Sub

    ''' <summary>
    ''' Can be called before Open: the thread fields are Nothing then, so both wait loops are
    ''' skipped.
    ''' </summary>
    Public Sub Close()
        ' close serial device

        ' A shadow RAM request still unanswered stops with the port; Open asks again.
        p_eepromrequester.Stop()

        ' close port first, should stop readInput and writeInput threads
        If IsOpen Then
            ' Closing the port makes comm.IsOpen False, which ends the read and write loops at
            ' their next check.
            comm.Close()
        End If

        ' wait for threads to stop
        Do While Not readThread Is Nothing AndAlso readThread.IsAlive
            Threading.Thread.Sleep(5)
        Loop
        Do While Not writeThread Is Nothing AndAlso writeThread.IsAlive
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>
    ''' Each received byte carries a car ID in its low four bits. IDs 1 to 6 produce a PitData pulse
    ''' and any other ID is dropped; for example, byte &amp;H13 gives car 3.
    ''' </summary>
    Private Sub ReadInputPLPro()
        ' read the rf link from the car and pulse it in a pit data object
        Dim data As Byte
        Dim pitstatus As Boolean
        Dim carid As Integer

        While comm.IsOpen
            If BytesToRead() > 0 Then
                data = ReadByte()
                pitstatus = BitHandling.IsBitSet(data, 4)
                carid = data And 15
                If carid >= 1 AndAlso carid <= 6 Then
                    Dim pd As New PitData(Cars(carid), True)
                    Race.PitDataQueue.Produce(pd)
                    RaiseEvent PitDataReceived()
                End If
            End If
            ' The 5 ms pause keeps this polling loop from spinning when no bytes are waiting.
            Threading.Thread.Sleep(5)
        End While

    End Sub

    ''' <summary>
    ''' Parses frames for the start/finish and pit units. It reads one header byte and dispatches on
    ''' it: &amp;HA2 &amp;H01 starts a status frame and &amp;H53 &amp;HCA starts a RAM dump. Any
    ''' other leading byte is discarded, so the parser moves forward until it meets a header it
    ''' recognises.
    ''' </summary>
    Private Sub ReadInput()
        Dim rawdata(1024) As Byte
        Dim data As Byte()() = {New Byte() {0, 0, 0, 0, 0, 0}, New Byte() {0, 0, 0, 0, 0, 0}, New Byte() {0, 0, 0, 0, 0, 0}, _
                                New Byte() {0, 0, 0, 0, 0, 0}, New Byte() {0, 0, 0, 0, 0, 0}, New Byte() {0, 0, 0, 0, 0, 0}}
        Dim jumper As Boolean
        Dim pitentry As Boolean
        Dim plen As Boolean
        Dim distance As Long
        Dim speed As Integer
        Dim throttle As Integer
        Dim brake As Boolean
        Dim pump As Boolean
        Dim eeprom As EEPROMData
        Dim pitinfo As PitData
        Dim i As Integer
        Dim status As Byte
        Dim request As Byte, response As Byte, modebyte As Byte
        ' -1 never matches a received mode byte, so the first status frame always publishes a
        ' RaceData.
        Dim racemode As RaceControl.RaceModes = -1
        Dim raceinfo As RaceData
        Dim jumpermask As Integer
        Dim carinfo As CarData
        Dim cartime As Boolean()
        Dim cardriver As Integer
        Dim expintake As Boolean
        Dim rec As Integer
        Dim stuck As Boolean
        Dim msg As Integer
        Dim tcdata As TrackCallData
        Dim tctoggle As Boolean
        Dim bytenum As Integer
        Dim value As Integer
        Dim tcindex As Integer
        ' carclock counts consecutive status frames in which a car sat still. cartime marks cars
        ' that have shown activity since the last race-mode change or reset.
        Dim carclock(5) As Integer
        ReDim cartime(5)

        tctoggle = False
        tcindex = 0

        ' trace powerbase activity
        TraceReadStr = ""
        TraceWriteStr = ""

        ' reset car timers
        For i = 0 To 5
            carclock(i) = 0
            cartime(i) = False
        Next

        While comm.IsOpen

            ' check for read thread messages
            If ReadQueue.Count > 0 Then
                ' A Reset message clears all counters and the pending car data, so timing restarts
                ' from the next frame.
                msg = ReadQueue.Consume()
                Select Case msg
                    Case ReadMessage.Reset
                        ' recieved a reset message, reset car timers
                        For bytenum = 0 To 5
                            carclock(bytenum) = 0
                            cartime(bytenum) = False
                        Next
                        Race.CarDataQueue.Clear()
                End Select
            End If

            ' check for incoming events
            If BytesToRead() > 5 Then

                request = ReadByte()
                If request = &HA2 Then

                    response = ReadByte()
                    If response = &H1 Then

                        status = ReadByte()
                        modebyte = ReadByte()
                        ' modebyte carries the race mode. jumpermask holds a bit per car, used
                        ' below as the jumper flag.
                        jumpermask = ReadByte()

                        If status = &H2 Then

                            ' read full car status
                            For rec = 0 To 5
                                ' Each six-byte record is waited for before reading, because
                                ' comm.Read may return fewer bytes than asked for. If the port
                                ' closes during the wait, the thread ends.
                                While BytesToRead() < 6
                                    Threading.Thread.Sleep(1)
                                    If Not IsOpen Then
                                        Exit Sub
                                    End If
                                End While
                                msg = Read(data(rec), 0, 6)
                            Next rec

                        Else

                            ' get ranks
                            rec = ReadByte()

                        End If

                        TraceFileEndLine()

                        Select Case Me.PowerBaseType

                            Case PBType.StartFinish

                                ' is race mode changed
                                If racemode <> modebyte Then
                                    ' race state has been changed in the powerbase firmware, let everyone know
                                    ' before we process the incoming race data
                                    racemode = modebyte
                                    raceinfo = New RaceData(racemode)
                                    Race.RaceDataQueue.Produce(raceinfo)
                                    RaiseEvent RaceDataReceived()
                                    ' reset car timing flags
                                    For bytenum = 0 To 5
                                        cartime(bytenum) = False
                                    Next
                                End If

                                If status = &H2 Then

                                    ' get car data
                                    cardriver = 0
                                    stuck = False
                                    expintake = False

                                    ' cycle through cars. One block here for distance. One block for pit jumper.
                                    For bytenum = 0 To 5

                                        ' set flags
                                        jumper = BitHandling.IsBitSet(jumpermask, bytenum)
                                        pitentry = BitHandling.IsBitSet(data(bytenum)(0), 0)
                                        plen = BitHandling.IsBitSet(data(bytenum)(0), 1)
                                        distance = BitConverter.ToInt32(data(bytenum), 1)
                                        throttle = (data(bytenum)(5) And &H3F)
                                        ' Scales throttle 0..63 to 0..100: 32 gives 3200/63 =
                                        ' 50.8, rounded to 51. Throttle 5 gives 8 and throttle 6
                                        ' gives 10, so speed < 10 means a throttle of 5 or less.
                                        speed = CInt(throttle * 100 / 63)
                                        brake = BitHandling.IsBitSet(data(bytenum)(5), 7)
                                        pump = BitHandling.IsBitSet(data(bytenum)(5), 6)

                                        ' Until a car first shows pit activity, speed, distance or
                                        ' pump, its records are skipped entirely, including the
                                        ' stuck check below.
                                        If cartime(bytenum) = False Then
                                            If ((plen = True) OrElse (pitentry = True)) Then
                                                cartime(bytenum) = True
                                            Else
                                                If ((speed < 10) AndAlso (distance <= 0) AndAlso (pump = False)) Then

                                                    ' pump not yet activated during this powerbase polling cycle. Maybe the car is stuck in their pit, deal with the timer lapse later
                                                    Continue For
                                                Else
                                                    cartime(bytenum) = True
                                                End If
                                            End If
                                        End If

                                        ' send car data event
                                        carinfo = New CarData(Cars(bytenum + 1), jumper, pitentry, distance, throttle, speed, pump, brake)
                                        Race.CarDataQueue.Produce(carinfo)
                                        RaiseEvent CarDataReceived()

                                        ' detect stuck cars for track cal logic
                                        If plen = True Then
                                            ' car in pit
                                            cardriver = bytenum
                                            expintake = False
                                            stuck = True

                                            ' auto track call processing
                                        ElseIf stuck = False Then
                                            ' this car is not in their pit, what about the expected cars on pit entry
                                            ' there should only be a stuck car if they pass the death start timer length
                                            If (MySettings.AutoTrackCallEnabled = True) AndAlso (MySettings.AutoTrackCallTime > 0) AndAlso (speed < 10) AndAlso (pump = False) AndAlso _
                                            (Cars(bytenum + 1).PaceCar = False) AndAlso (Cars(bytenum + 1).Pitlane = False) AndAlso (racemode = RaceControl.RaceModes.RaceRun) AndAlso (Race(Cars(bytenum + 1)) = True) Then

                                                ' this car has stopped, track running and race running
                                                ' update the stop timer for this car; if it reaches the auto track call time
                                                ' and there is no car already stuck, call a track call on this car.
                                                carclock(bytenum) += 1
                                                ' The limit is counted in frames. With
                                                ' AutoTrackCallTime = 3, the call fires on the 31st
                                                ' consecutive still frame, and any frame where a
                                                ' condition fails resets the count to 0.
                                                If carclock(bytenum) > MySettings.AutoTrackCallTime * 10 Then

                                                    cardriver = bytenum
                                                    expintake = True
                                                    stuck = True

                                                End If

                                            Else
                                                carclock(bytenum) = 0

                                            End If
                                        End If


                                    Next

                                    ' set/clear auto track call if required
                                    If stuck <> tctoggle OrElse cardriver <> tcindex Then
                                        tctoggle = stuck
                                        tcindex = cardriver
                                        tcdata = New TrackCallData(tctoggle, Cars(tcindex + 1), expintake)
                                        Race.TrackCallDataQueue.Produce(tcdata)
                                        RaiseEvent TrackCallDataReceived()
                                    End If
                                End If

                            ' Pit units look only at distance: any positive value in a record is
                            ' taken as a pulse for that car.
                            Case PBType.PitEntry, PBType.PitEntryExit

                                ' check each car, in a frame that holds the car records
                                If status = &H2 Then
                                    For rec = 0 To 5
                                        ' output pit class call, if the class is available
                                        distance = BitConverter.ToInt32(data(rec), 1)
                                        If distance > 0 Then
                                            ' pit class pulse
                                            ' send pit control event
                                            pitinfo = New PitData(Cars(rec + 1), True)
                                            Race.PitDataQueue.Produce(pitinfo)
                                            RaiseEvent PitDataReceived()
                                        End If
                                    Next
                                End If
                        End Select

                    Else
                        TraceFileEndLine()
                    End If

                ElseIf request = &H53 Then
                    response = ReadByte()
                    If response = &HCA Then

                        ' powerbase ram data
                        If p_eepromrequester.Enabled = True Then
                            p_eepromrequester.Stop()
                        End If

                        ' Waits until the whole 191-byte body is buffered before reading it in one
                        ' call.
                        While BytesToRead() < 191
                            Threading.Thread.Sleep(1)
                            If Not IsOpen Then
                                Exit Sub
                            End If
                        End While

                        msg = Read(rawdata, 0, 191)
                        TraceFileEndLine()

                        Select Case PowerBaseType
                            Case PBType.StartFinish

                                eeprom = New EEPROMData

                                ' Bytes 0 to 2 hold version characters. Val of a single digit
                                ' character gives its number.
                                eeprom.VersionMajor = Val(Chr(rawdata(0)))
                                eeprom.VersionMinor = Val(Chr(rawdata(1)))
                                eeprom.VersionRelease = Chr(rawdata(2))

                                For bytenum = 0 To 5
                                    ' For car n (0 to 5), byte 30+n holds pace-car speed in bits 0
                                    ' to 5, enabled in bit 6 and lane change in bit 7. Byte 36+n
                                    ' holds the throttle config.
                                    eeprom.PaceCarSpeed(bytenum) = rawdata(30 + bytenum) And &H3F
                                    eeprom.PaceCarEnabled(bytenum) = BitHandling.IsBitSet(rawdata(30 + bytenum), 6)
                                    eeprom.PaceCarLaneChange(bytenum) = BitHandling.IsBitSet(rawdata(30 + bytenum), 7)
                                    For value = 1 To 16
                                        ' Profile point v of car n sits at offset 93 + 16n + v.
                                        ' Car 0 uses bytes 94 to 109 and car 5 uses 174 to 189,
                                        ' the last lying within the 191 bytes read.
                                        eeprom(bytenum, value) = rawdata(30 + 63 + bytenum * 16 + value)
                                    Next value
                                    eeprom.ThrottleConfig(bytenum) = rawdata(36 + bytenum)
                                Next bytenum

                                ' send the event message
                                Race.EEPROMDataQueue.Produce(eeprom)
                                RaiseEvent EEPROMDataReceived()
                        End Select

                    End If
                Else
                    TraceFileEndLine()
                End If

            End If

            ' Pauses 5 ms after each pass, whether or not a frame was handled.
            Threading.Thread.Sleep(5)
        End While

    End Sub

    ''' <summary>
    ''' Runs the write thread at above-normal priority and requests 1 ms system timer resolution, so
    ''' the 2 ms sleeps stay short. The timeEndPeriod(1) after the loop undoes that request.
    ''' </summary>
    Private Sub WriteOutput()
        ' send delayed updates to powerbase
        Dim data As WriteData


        ' ensure we set timer to 1ms
        Threading.Thread.CurrentThread.Priority = System.Threading.ThreadPriority.AboveNormal
        timeBeginPeriod(1)

        ' check for incomming events
        While comm.IsOpen

            ' speed changes
            While WriteNowQueue.Count > 0

                data = WriteNowQueue.Consume()
                TraceFileComment(data.Comment)
                Write(data.Buffer, 0, data.Length)
                ' Each frame is traced as one line: its comment text followed by the bytes sent.
                TraceFileEndLine()

            End While

            If WriteQueue.Count > 0 Then

                ' everything else
                data = WriteQueue.Consume()
                TraceFileComment(data.Comment)
                Write(data.Buffer, 0, data.Length)
                TraceFileEndLine()

            End If

            Threading.Thread.Sleep(2)

        End While

        ' reset timer to 15ms
        timeEndPeriod(1)

    End Sub

    ''' <summary>
    ''' Returns False instead of throwing if the port object fails.
    ''' </summary>
    Public ReadOnly Property IsOpen() As Boolean
        ' flag to check if powerbase channel is open, maybe multiple powerbases when more than one track is supported
        Get
            Try
                Return comm.IsOpen
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    ''' <summary>
    ''' On any exception, including a read timeout after 100 ms, returns 0, which callers treat as
    ''' an ordinary received byte. When tracing, each byte is appended as two hex digits followed by
    ''' '#'.
    ''' </summary>
    Private Function ReadByte() As Byte
        ' read a byte from powerbase
        Dim ch As Byte

        Try
            ReadByte = comm.ReadByte
        Catch ex As Exception
            ReadByte = Nothing
        End Try

        ch = ReadByte
        If Trace = True Then
            TraceReadStr &= ch.ToString("X2") & "# "
        End If
    End Function

    ''' <summary>
    ''' Returns the number of bytes actually read, or 0 on an exception. When tracing, it records
    ''' those bytes space-separated with '#' after the last one.
    ''' </summary>
    Private Function Read(ByRef buf() As Byte, ByVal offset As Integer, ByVal size As Integer) As Integer
        Dim index As Integer, ret As Integer

        ' read a sequence of bytes from powerbase
        Try
            Read = comm.Read(buf, offset, size)
        Catch ex As Exception
            Read = Nothing
        End Try

        ret = (Read)
        If Trace = True AndAlso ret > 0 Then
            For index = 0 To ret - 2
                TraceReadStr &= buf(index).ToString("X2") & " "
            Next index
            TraceReadStr &= buf(ret - 1).ToString("X2") & "# "
        End If

    End Function

    ''' <summary>
    ''' Exceptions from comm.Write are caught and dropped, and the caller moves on to the next
    ''' frame.
    ''' </summary>
    Private Sub Write(ByVal buf() As Byte, ByVal offset As Integer, ByVal len As Integer)
        ' send data to powerbase
        Dim index As Integer

        ' write to powerbase
        Try
            comm.Write(buf, offset, len)
        Catch ex As Exception
            ' need to monitor this!
        End Try

        If Trace = True Then
            ' Every caller here passes offset 0, so the loop covers the whole frame.
            For index = offset To len - 1
                TraceWriteStr &= buf(index).ToString("X2") & " "
            Next index
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 on an exception, so the wait loops keep waiting until IsOpen turns False.
    ''' </summary>
    Private Function BytesToRead() As Integer
        ' return if bytes in powerbase input buffer
        Try
            Return comm.BytesToRead
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' StreamWriter(path) creates or overwrites the file. Tracing is switched on only after the
    ''' file exists.
    ''' </summary>
    Public Sub OpenTraceFile(ByVal path As String)
        ' open a stream writer to a given path
        TraceFile = New IO.StreamWriter(path)
        Trace = True
    End Sub

    ''' <summary>
    ''' Trace is cleared under the lock, and each writer tests Trace again after taking the lock, so
    ''' none of them writes to the closed file.
    ''' </summary>
    Public Sub CloseTraceFile()
        ' close trace file 
        If Not TraceFile Is Nothing Then
            ' Under the trace lock, so no thread is writing; the writers look at Trace again in it.
            Threading.Monitor.Enter(TraceFileLock)
            Trace = False
            TraceFile.Close()
            TraceFile.Dispose()
            Threading.Monitor.Exit(TraceFileLock)
        End If
    End Sub

    ''' <summary>
    ''' Writes the calling thread's pending buffer as one line, prefixed with the unit name and a
    ''' direction arrow (-&gt;&gt; for received, &lt;&lt;- for sent). Threads with other names write
    ''' only a line break.
    ''' </summary>
    Private Sub TraceFileEndLine()
        ' terminate line in trace file
        If Trace = True Then
            Threading.Monitor.Enter(TraceFileLock)
            If Trace AndAlso Not Threading.Thread.CurrentThread.Name Is Nothing Then
                Select Case Threading.Thread.CurrentThread.Name
                    Case "SF.Read"
                        TraceFile.Write("SF->>: " & TraceReadStr)
                        TraceReadStr = ""
                    Case "SF.Write"
                        TraceFile.Write("SF<<-: " & TraceWriteStr)
                        TraceWriteStr = ""
                    Case "PL.Read"
                        TraceFile.Write("PL->>: " & TraceReadStr)
                        TraceReadStr = ""
                    Case "PL.Write"
                        TraceFile.Write("PL<<-: " & TraceWriteStr)
                        TraceWriteStr = ""

                End Select
            End If
            ' The line break is written only if tracing is still on, since CloseTraceFile may have
            ' switched it off while this thread waited for the lock.
            If Trace Then TraceFile.Write(ControlChars.CrLf)
            Threading.Monitor.Pulse(TraceFileLock)
            Threading.Monitor.Exit(TraceFileLock)
        End If
    End Sub

    ''' <summary>
    ''' Named threads add the comment to their own pending buffer, so it lands on the same line as
    ''' the bytes that follow. Unnamed threads, such as a caller on the UI thread, write it straight
    ''' to the file as its own line.
    ''' </summary>
    Public Sub TraceFileComment(ByVal comment As String)
        ' add comment to trace file on a separate line of text
        If Trace = True Then
            If Not Threading.Thread.CurrentThread.Name Is Nothing Then
                If Threading.Thread.CurrentThread.Name.Contains(".Read") Then
                    TraceReadStr &= comment & ": "
                Else
                    TraceWriteStr &= comment & ": "
                End If
            Else
                Threading.Monitor.Enter(TraceFileLock)
                If Trace Then
                    TraceFile.Write(comment)
                    TraceFile.Write(ControlChars.CrLf)
                End If
                Threading.Monitor.Pulse(TraceFileLock)
                Threading.Monitor.Exit(TraceFileLock)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blocks until the read thread has taken the message off ReadQueue, or until that thread is no
    ''' longer alive. Before Open it does nothing.
    ''' </summary>
    Public Sub SendReaderMessage(ByVal val As ReadMessage)
        ' send a message to read thread
        If Not readThread Is Nothing Then
            ReadQueue.Produce(val)
            While readThread.IsAlive And ReadQueue.Count > 0
                Threading.Thread.Sleep(1)
            End While
        End If
    End Sub

    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a pool thread. The only work done there is queueing
    ''' the request.
    ''' </summary>
    Private Sub EEPROMRequester_Tick(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs) Handles p_eepromrequester.Elapsed
        EEPROMRequester_Execute()
    End Sub

    Private Sub EEPROMRequester_Execute()
        Dim Data As WriteData
        ' send eeprom request
        Data = New WriteData(3, "Request Powerbase Shadow RAM parameters")
        Data.Buffer(0) = &HB0
        Data.Buffer(1) = 10
        Data.Buffer(2) = 0
        ' The request goes through WriteQueue, so it is sent after any frames already waiting
        ' there.
        WriteQueue.Produce(Data)
    End Sub

    ''' <summary>
    ''' Sends one request at once and starts the 200 ms repeat. If the timer is already running, the
    ''' current cycle covers this call.
    ''' </summary>
    Public Sub GetEEPROMData()
        If p_eepromrequester.Enabled = False Then
            EEPROMRequester_Execute()
            p_eepromrequester.Start()
        End If
    End Sub

    ''' <summary>
    ''' The car number goes in the low bits, lights l1, l2 and l3 in bits 5, 4 and 3, and the flash
    ''' mode in bits 6 and 7. Car 2 with l1 and l3 on and no flash gives 2 + &amp;H20 + &amp;H08 =
    ''' &amp;H2A. An out-of-range car, a closed port or a non-PLPro link sends nothing.
    ''' </summary>
    Public Sub SetPLProCarLights(ByVal c As Integer, ByVal l1 As Boolean, ByVal l2 As Boolean, ByVal l3 As Boolean, ByVal flash As LightFlash)
        If PLPro AndAlso IsOpen AndAlso (c >= 1 AndAlso c <= 6) Then
            Dim data As New WriteData(1, "Update Pit-Pro Car Lights")
            data.Buffer(0) = c
            data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 5, l1)
            data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 4, l2)
            data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 3, l3)
            Select Case flash
                Case LightFlash.Off
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 6, False)
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 7, False)
                Case LightFlash.Slow
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 6, True)
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 7, False)
                Case LightFlash.Medium
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 6, False)
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 7, True)
                Case LightFlash.Fast
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 6, True)
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 7, True)
                Case Else
                    Exit Sub
            End Select
            WriteQueue.Produce(data)
        End If
    End Sub

    ''' <summary>
    ''' The low bits are 0 and bit 5 is always set; bit 4 is green and bit 3 is red. RedGreen on
    ''' with a slow flash gives &amp;H20 + &amp;H10 + &amp;H08 + &amp;H40 = &amp;H78. An unknown
    ''' light or flash value sends nothing.
    ''' </summary>
    Public Sub SetPLProMainLights(ByVal light As LightType, ByVal status As Boolean, ByVal flash As LightFlash)
        If PLPro AndAlso IsOpen Then
            Dim data As New WriteData(1, "Update Pit-Pro Main Lights")
            data.Buffer(0) = 0
            Select Case light
                Case LightType.Red
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 5, True)
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 4, False)
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 3, status)
                Case LightType.Green
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 5, True)
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 4, status)
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 3, False)
                Case LightType.RedGreen
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 5, True)
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 4, status)
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 3, status)
                Case Else
                    Exit Sub
            End Select
            Select Case flash
                Case LightFlash.Off
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 6, False)
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 7, False)
                Case LightFlash.Slow
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 6, True)
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 7, False)
                Case LightFlash.Medium
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 6, False)
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 7, True)
                Case LightFlash.Fast
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 6, True)
                    data.Buffer(0) = BitHandling.BitSet(data.Buffer(0), 7, True)
                Case Else
                    Exit Sub
            End Select
            WriteQueue.Produce(data)
        End If
    End Sub

    ''' <summary>
    ''' Treats cars 1 to 5 as five rows of three lights (l1, l2, l3) and keeps car 6 dark. For
    ''' example, 1 lights only the middle light of each row. Numbers outside 0 to 5 change nothing,
    ''' and each call queues six frames, one per car.
    ''' </summary>
    Public Sub PLProNumber(ByVal number As Integer)
        If PLPro And IsOpen Then
            Select Case number
                Case 0
                    SetPLProCarLights(1, True, True, True, LightFlash.Off)
                    SetPLProCarLights(2, True, False, True, LightFlash.Off)
                    SetPLProCarLights(3, True, False, True, LightFlash.Off)
                    SetPLProCarLights(4, True, False, True, LightFlash.Off)
                    SetPLProCarLights(5, True, True, True, LightFlash.Off)
                    SetPLProCarLights(6, False, False, False, LightFlash.Off)
                Case 1
                    SetPLProCarLights(1, False, True, False, LightFlash.Off)
                    SetPLProCarLights(2, False, True, False, LightFlash.Off)
                    SetPLProCarLights(3, False, True, False, LightFlash.Off)
                    SetPLProCarLights(4, False, True, False, LightFlash.Off)
                    SetPLProCarLights(5, False, True, False, LightFlash.Off)
                    SetPLProCarLights(6, False, False, False, LightFlash.Off)
                Case 2
                    SetPLProCarLights(1, True, True, True, LightFlash.Off)
                    SetPLProCarLights(2, False, False, True, LightFlash.Off)
                    SetPLProCarLights(3, True, True, True, LightFlash.Off)
                    SetPLProCarLights(4, True, False, False, LightFlash.Off)
                    SetPLProCarLights(5, True, True, True, LightFlash.Off)
                    SetPLProCarLights(6, False, False, False, LightFlash.Off)
                Case 3
                    SetPLProCarLights(1, True, True, True, LightFlash.Off)
                    SetPLProCarLights(2, False, False, True, LightFlash.Off)
                    SetPLProCarLights(3, True, True, True, LightFlash.Off)
                    SetPLProCarLights(4, False, False, True, LightFlash.Off)
                    SetPLProCarLights(5, True, True, True, LightFlash.Off)
                    SetPLProCarLights(6, False, False, False, LightFlash.Off)
                Case 4
                    SetPLProCarLights(1, False, False, True, LightFlash.Off)
                    SetPLProCarLights(2, False, True, True, LightFlash.Off)
                    SetPLProCarLights(3, True, False, True, LightFlash.Off)
                    SetPLProCarLights(4, True, True, True, LightFlash.Off)
                    SetPLProCarLights(5, False, False, True, LightFlash.Off)
                    SetPLProCarLights(6, False, False, False, LightFlash.Off)
                Case 5
                    SetPLProCarLights(1, True, True, True, LightFlash.Off)
                    SetPLProCarLights(2, True, False, False, LightFlash.Off)
                    SetPLProCarLights(3, True, True, True, LightFlash.Off)
                    SetPLProCarLights(4, False, False, True, LightFlash.Off)
                    SetPLProCarLights(5, True, True, True, LightFlash.Off)
                    SetPLProCarLights(6, False, False, False, LightFlash.Off)
            End Select
        End If
    End Sub

End Class
