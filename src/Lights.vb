''' <summary>
''' Runs a race light display: five red, two amber and three green lamps are drawn on this form and
''' copied to one of several output devices and to the PLPB powerbase. The public entry points
''' StartRace, RunRace, EndRace, StartTrackCall and EndTrackCall each stop all four timers before
''' starting their own, and the tick handlers advance or finish that sequence. Lamp states change
''' only through AllOff, GreenOn, RedsOn and the track-call tick, which set the on-screen Value
''' fields and then call UpdateHWLights. When the lights menu item is unchecked and auto-show is on,
''' MaxWindow lays the form over the main form during a sequence and NormalWindow hides it and
''' restores the saved geometry afterwards.
''' </summary>
Public Class Lights
    ''' <summary>
    ''' Number of StartTimer ticks since StartRace reset it to 0; ticks 1 to 5 light that many reds.
    ''' </summary>
    Private StartCount As Integer
    ''' <summary>
    ''' Windowed geometry restored by NormalWindow. New seeds it, and Move/Resize update it only
    ''' while the menu item is checked, so the overlay bounds that MaxWindow sets never overwrite
    ''' it.
    ''' </summary>
    Private SaveWidth As Integer, SaveHeight As Integer, SaveLeft As Integer, SaveTop As Integer

    ''' <summary>
    ''' Clears the lamps and then lights one more red every 650 ms. The fifth tick, at about 3250
    ''' ms, stops the timer, and all five reds stay on until another entry point is called.
    ''' </summary>
    Public Sub StartRace()
        StartTimer.Stop()
        RunTimer.Stop()
        EndTimer.Stop()
        TrackCallTimer.Stop()
        AllOff()
        StartCount = 0
        StartTimer.Interval = 650
        StartTimer.Start()
        MaxWindow()
    End Sub

    Private Sub StartTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartTimer.Tick
        ' Case 5 stops the timer, so this handler never takes StartCount past 5.
        StartCount += 1
        Select Case StartCount
            Case 1
                RedsOn(1)
            Case 2
                RedsOn(2)
            Case 3
                RedsOn(3)
            Case 4
                RedsOn(4)
            Case 5
                StartTimer.Stop()
                RedsOn(5)
        End Select
    End Sub

    ''' <summary>
    ''' Turns the lamps green, then after 4000 ms RunTimer_Tick restores the window and calls
    ''' UpdateFuelLights(True) on each car.
    ''' </summary>
    Public Sub RunRace()
        StartTimer.Stop()
        RunTimer.Stop()
        EndTimer.Stop()
        TrackCallTimer.Stop()
        GreenOn()
        ' RedsOn sends 6 - nReds, so the number counts 5 down to 1 as the reds come on, and 0 is
        ' sent at green.
        PLPB.PLProNumber(0)
        RunTimer.Interval = 4000
        RunTimer.Start()
    End Sub

    Private Sub RunTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunTimer.Tick
        ' Stopping every timer, this one included, makes RunTimer a single shot; the green lamps
        ' stay lit.
        StartTimer.Stop()
        RunTimer.Stop()
        EndTimer.Stop()
        TrackCallTimer.Stop()
        NormalWindow()
        For Each RaceCar As Car In Cars
            RaceCar.UpdateFuelLights(True)
        Next
    End Sub

    ''' <summary>
    ''' Lights all five reds and shows the overlay. After 10000 ms, EndTimer_Tick turns every lamp
    ''' off and restores the window.
    ''' </summary>
    Public Sub EndRace()
        StartTimer.Stop()
        RunTimer.Stop()
        EndTimer.Stop()
        TrackCallTimer.Stop()
        RedsOn(5)
        EndTimer.Interval = 10000
        EndTimer.Start()
        MaxWindow()
    End Sub

    Private Sub EndTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndTimer.Tick
        StartTimer.Stop()
        RunTimer.Stop()
        EndTimer.Stop()
        TrackCallTimer.Stop()
        AllOff()
        NormalWindow()
    End Sub

    ''' <summary>
    ''' The lamps stay as they are until the first tick after 1000 ms. From then on, each tick
    ''' alternates the ambers until another entry point stops the timer.
    ''' </summary>
    Public Sub StartTrackCall()
        StartTimer.Stop()
        RunTimer.Stop()
        EndTimer.Stop()
        TrackCallTimer.Stop()
        TrackCallTimer.Interval = 1000
        TrackCallTimer.Start()
        MaxWindow()
    End Sub

    ''' <summary>
    ''' Chooses the lamp state after a track call from Race.RaceMode. Any mode not listed leaves the
    ''' lamps as the last track-call tick set them, with one amber lit.
    ''' </summary>
    Public Sub EndTrackCall()
        StartTimer.Stop()
        RunTimer.Stop()
        EndTimer.Stop()
        TrackCallTimer.Stop()
        With Race
            Select Case .RaceMode
                ' The Is = list matches if RaceMode equals any one of the three values.
                Case Is = RaceControl.RaceModes.RaceRun, RaceControl.RaceModes.RaceStart, RaceControl.RaceModes.RaceEnd
                    GreenOn()
                Case Is = RaceControl.RaceModes.Qualify
                    ' During qualifying, green shows only while the main form's countdown clock is
                    ' running; otherwise every lamp goes dark.
                    If MainForm.LedCountdownClock.Enabled Then
                        GreenOn()
                    Else
                        AllOff()
                    End If

            End Select
        End With
        NormalWindow()
    End Sub

    ''' <summary>
    ''' Each tick lights the amber that was off and clears the other. The powerbase main light
    ''' alternates in step: green when Amber1 comes on, red when Amber2 comes on.
    ''' </summary>
    Private Sub TrackCallTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackCallTimer.Tick
        Red1.Value = 0
        Red2.Value = 0
        Red3.Value = 0
        Red4.Value = 0
        Red5.Value = 0
        Green1.Value = 0
        Green2.Value = 0
        Green3.Value = 0
        If Amber1.Value = 0 Then
            Amber1.Value = 1
            Amber2.Value = 0
            PLPB.SetPLProMainLights(Powerbase.LightType.Green, True, Powerbase.LightFlash.Off)
        Else
            Amber1.Value = 0
            Amber2.Value = 1
            PLPB.SetPLProMainLights(Powerbase.LightType.Red, True, Powerbase.LightFlash.Off)
        End If
        ' UpdateHWLights writes only Amber1 of the two ambers, so the hardware amber output is on
        ' for every other tick.
        UpdateHWLights()
    End Sub

    Public Sub AllOff()
        Amber1.Value = 0
        Amber2.Value = 0
        Red1.Value = 0
        Red2.Value = 0
        Red3.Value = 0
        Red4.Value = 0
        Red5.Value = 0
        Green1.Value = 0
        Green2.Value = 0
        Green3.Value = 0
        ' RedGreen with False switches off both powerbase main light colours.
        PLPB.SetPLProMainLights(Powerbase.LightType.RedGreen, False, Powerbase.LightFlash.Off)
        UpdateHWLights()
    End Sub

    Public Sub GreenOn()
        Amber1.Value = 0
        Amber2.Value = 0
        Red1.Value = 0
        Red2.Value = 0
        Red3.Value = 0
        Red4.Value = 0
        Red5.Value = 0
        Green1.Value = 1
        Green2.Value = 1
        Green3.Value = 1
        PLPB.SetPLProMainLights(Powerbase.LightType.Green, True, Powerbase.LightFlash.Off)
        UpdateHWLights()
    End Sub

    ''' <summary>
    ''' Lights reds 1 through nReds and clears the rest. A value of 0 or less clears them all, and
    ''' anything above 5 acts like 5. The powerbase red light is on for counts 1, 3 and 5 and off
    ''' for 2 and 4, so it toggles as the start sequence steps.
    ''' </summary>
    Public Sub RedsOn(ByVal nReds As Integer)
        Amber1.Value = 0
        Amber2.Value = 0
        If nReds >= 1 Then Red1.Value = 1 Else Red1.Value = 0
        If nReds >= 2 Then Red2.Value = 1 Else Red2.Value = 0
        If nReds >= 3 Then Red3.Value = 1 Else Red3.Value = 0
        If nReds >= 4 Then Red4.Value = 1 Else Red4.Value = 0
        If nReds >= 5 Then Red5.Value = 1 Else Red5.Value = 0
        Select Case nReds
            Case 1, 3, 5
                PLPB.SetPLProMainLights(Powerbase.LightType.Red, True, Powerbase.LightFlash.Off)
            Case Else
                PLPB.SetPLProMainLights(Powerbase.LightType.Red, False, Powerbase.LightFlash.Off)
        End Select
        ' For example, nReds 1 sends 5 and nReds 5 sends 1.
        PLPB.PLProNumber(6 - nReds)
        Green1.Value = 0
        Green2.Value = 0
        Green3.Value = 0
        UpdateHWLights()
    End Sub

    ''' <summary>
    ''' Copies Amber1, Red1 to Red5 and Green1 to the device named by MySettings.LightIF. Each
    ''' setting field holds the channel for one lamp, and the device is opened and closed on every
    ''' call. A LightIF string not listed here changes no hardware.
    ''' </summary>
    Private Sub UpdateHWLights()
        ' Only a missing native library is swallowed. Any other exception reaches the sequence
        ' method or timer tick that called this.
        Try
            With MySettings
                Select Case .LightIF
                Case Is = "Parallel Port"
                    If Amber1.Value = 0 Then
                        ' Port 888 is written one bit at a time, and the bit number is the setting
                        ' minus 2, so a setting of 2 drives bit 0.
                        PIO.ClrPortBit(888, .Amber - 2)
                    Else
                        PIO.SetPortBit(888, .Amber - 2)
                    End If
                    If Red1.Value = 0 Then
                        PIO.ClrPortBit(888, .Red1 - 2)
                    Else
                        PIO.SetPortBit(888, .Red1 - 2)
                    End If
                    If Red2.Value = 0 Then
                        PIO.ClrPortBit(888, .Red2 - 2)
                    Else
                        PIO.SetPortBit(888, .Red2 - 2)
                    End If
                    If Red3.Value = 0 Then
                        PIO.ClrPortBit(888, .Red3 - 2)
                    Else
                        PIO.SetPortBit(888, .Red3 - 2)
                    End If
                    If Red4.Value = 0 Then
                        PIO.ClrPortBit(888, .Red4 - 2)
                    Else
                        PIO.SetPortBit(888, .Red4 - 2)
                    End If
                    If Red5.Value = 0 Then
                        PIO.ClrPortBit(888, .Red5 - 2)
                    Else
                        PIO.SetPortBit(888, .Red5 - 2)
                    End If
                    If Green1.Value = 0 Then
                        PIO.ClrPortBit(888, .Green - 2)
                    Else
                        PIO.SetPortBit(888, .Green - 2)
                    End If
                Case Is = "Phidget LED"
                    ' A new LED object is made on every call, and waitForAttachment blocks until
                    ' the board is attached. Each lamp is set to brightness 0 or 100.
                    Dim CardLED As New Phidgets.LED
                    CardLED.open()
                    CardLED.waitForAttachment()
                    If Amber1.Value = 0 Then
                        CardLED.leds(.Amber) = 0
                    Else
                        CardLED.leds(.Amber) = 100
                    End If
                    If Red1.Value = 0 Then
                        CardLED.leds(.Red1) = 0
                    Else
                        CardLED.leds(.Red1) = 100
                    End If
                    If Red2.Value = 0 Then
                        CardLED.leds(.Red2) = 0
                    Else
                        CardLED.leds(.Red2) = 100
                    End If
                    If Red3.Value = 0 Then
                        CardLED.leds(.Red3) = 0
                    Else
                        CardLED.leds(.Red3) = 100
                    End If
                    If Red4.Value = 0 Then
                        CardLED.leds(.Red4) = 0
                    Else
                        CardLED.leds(.Red4) = 100
                    End If
                    If Red5.Value = 0 Then
                        CardLED.leds(.Red5) = 0
                    Else
                        CardLED.leds(.Red5) = 100
                    End If
                    If Green1.Value = 0 Then
                        CardLED.leds(.Green) = 0
                    Else
                        CardLED.leds(.Green) = 100
                    End If
                    CardLED.close()
                Case Is = "Phidget InterfaceKit"
                    ' Each lamp maps to one digital output, set True or False.
                    Dim CardIFKit As New Phidgets.InterfaceKit
                    CardIFKit.open()
                    CardIFKit.waitForAttachment()
                    If Amber1.Value = 0 Then
                        CardIFKit.outputs(.Amber) = False
                    Else
                        CardIFKit.outputs(.Amber) = True
                    End If
                    If Red1.Value = 0 Then
                        CardIFKit.outputs(.Red1) = False
                    Else
                        CardIFKit.outputs(.Red1) = True
                    End If
                    If Red2.Value = 0 Then
                        CardIFKit.outputs(.Red2) = False
                    Else
                        CardIFKit.outputs(.Red2) = True
                    End If
                    If Red3.Value = 0 Then
                        CardIFKit.outputs(.Red3) = False
                    Else
                        CardIFKit.outputs(.Red3) = True
                    End If
                    If Red4.Value = 0 Then
                        CardIFKit.outputs(.Red4) = False
                    Else
                        CardIFKit.outputs(.Red4) = True
                    End If
                    If Red5.Value = 0 Then
                        CardIFKit.outputs(.Red5) = False
                    Else
                        CardIFKit.outputs(.Red5) = True
                    End If
                    If Green1.Value = 0 Then
                        CardIFKit.outputs(.Green) = False
                    Else
                        CardIFKit.outputs(.Green) = True
                    End If
                    CardIFKit.close()
                Case Is = "Velleman K8055"
                    ' Opens the board at address 0, sets or clears one digital channel per lamp,
                    ' then closes it.
                    K8055.OpenDevice(0)
                    If Amber1.Value = 0 Then
                        K8055.ClearDigitalChannel(.Amber)
                    Else
                        K8055.SetDigitalChannel(.Amber)
                    End If
                    If Red1.Value = 0 Then
                        K8055.ClearDigitalChannel(.Red1)
                    Else
                        K8055.SetDigitalChannel(.Red1)
                    End If
                    If Red2.Value = 0 Then
                        K8055.ClearDigitalChannel(.Red2)
                    Else
                        K8055.SetDigitalChannel(.Red2)
                    End If
                    If Red3.Value = 0 Then
                        K8055.ClearDigitalChannel(.Red3)
                    Else
                        K8055.SetDigitalChannel(.Red3)
                    End If
                    If Red4.Value = 0 Then
                        K8055.ClearDigitalChannel(.Red4)
                    Else
                        K8055.SetDigitalChannel(.Red4)
                    End If
                    If Red5.Value = 0 Then
                        K8055.ClearDigitalChannel(.Red5)
                    Else
                        K8055.SetDigitalChannel(.Red5)
                    End If
                    If Green1.Value = 0 Then
                        K8055.ClearDigitalChannel(.Green)
                    Else
                        K8055.SetDigitalChannel(.Green)
                    End If
                    K8055.CloseDevice()
                End Select
            End With
        Catch ex As DllNotFoundException
            'this will catch on pc's without parallel port drivers
        End Try
   End Sub

    ''' <summary>
    ''' A user's close hides the form, not disposed, so the same instance is reused. Unchecking the
    ''' menu item lets auto-show resume.
    ''' </summary>
    Private Sub Lights_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closes for any other reason, such as application shutdown, go ahead and close the form.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        Me.Visible = False
        MainForm.LightsMenuItem.Checked = False
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Saves geometry only while the user has the window shown from the menu, so overlay moves made
    ''' by MaxWindow are ignored.
    ''' </summary>
    Private Sub Lights_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        If MainForm.LightsMenuItem.Checked Then
            SaveWidth = Width
            SaveHeight = Height
            SaveLeft = Left
            SaveTop = Top
        End If
    End Sub

    ''' <summary>
    ''' Saves under the same rule as Move, then lays the lamps out again for the new client size.
    ''' </summary>
    Private Sub Lights_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If MainForm.LightsMenuItem.Checked Then
            SaveWidth = Width
            SaveHeight = Height
            SaveLeft = Left
            SaveTop = Top
        End If
        ReDraw()
    End Sub

    Private Sub Lights_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' Re-lays the lamps each time the form is shown or hidden, because NormalWindow resizes it
        ' while it is hidden.
        ReDraw()
    End Sub

    ''' <summary>
    ''' Arranges two rows of five square lamps, 25 px apart. Red1 to Red5 form the bottom row, and
    ''' Green1, Amber1, Green2, Amber2 and Green3 sit above the red columns in that order. Every
    ''' lamp and the form take the main form's back colour.
    ''' </summary>
    Public Sub ReDraw()
        BackColor = MainForm.BackColor
        Dim margin As Integer = 25
        Dim left_margin As Integer
        Dim nWidth As Integer
        Dim nHeight As Integer
        Dim nTop As Integer
        ' "/" gives a Double that rounds to nearest, halves to even, when stored in an Integer.
        ' For a 500 x 250 client, width = 70 and height = 87.5, which becomes 88.
        nWidth = (ClientRectangle.Width - (margin * 6)) / 5
        nHeight = (ClientRectangle.Height - (margin * 3)) / 2
        ' The smaller size wins so both rows fit. In the 500 x 250 example each lamp is 70 square,
        ' nTop = 42, and left_margin = 25, leaving 25 px on the right too.
        nWidth = Math.Min(nWidth, nHeight)
        nHeight = nWidth  ' always square
        nTop = (ClientRectangle.Height - (nHeight * 2) - margin) / 2
        left_margin = (ClientRectangle.Width - (nWidth * 5) - (margin * 4)) / 2
        With Red1
            .Width = nWidth
            .Left = left_margin
            .Top = nTop + margin + nHeight
            .Height = nHeight
            .BackColor = MainForm.BackColor
        End With
        With Red2
            .Width = nWidth
            .Left = Red1.Right + margin
            .Top = nTop + margin + nHeight
            .Height = nHeight
            .BackColor = MainForm.BackColor
        End With
        With Red3
            .Width = nWidth
            .Left = Red2.Right + margin
            .Top = nTop + margin + nHeight
            .Height = nHeight
            .BackColor = MainForm.BackColor
        End With
        With Red4
            .Width = nWidth
            .Left = Red3.Right + margin
            .Top = nTop + margin + nHeight
            .Height = nHeight
            .BackColor = MainForm.BackColor
        End With
        With Red5
            .Width = nWidth
            .Left = Red4.Right + margin
            .Top = nTop + margin + nHeight
            .Height = nHeight
            .BackColor = MainForm.BackColor
        End With

        Green1.Width = nWidth
        Green1.Left = Red1.Left
        Green1.Top = nTop
        Green1.Height = nHeight
        Green1.BackColor = MainForm.BackColor

        Amber1.Width = nWidth
        Amber1.Left = Red2.Left
        Amber1.Top = nTop
        Amber1.Height = nHeight
        Amber1.BackColor = MainForm.BackColor

        Green2.Width = nWidth
        Green2.Left = Red3.Left
        Green2.Top = nTop
        Green2.Height = nHeight
        Green2.BackColor = MainForm.BackColor

        Amber2.Width = nWidth
        Amber2.Left = Red4.Left
        Amber2.Top = nTop
        Amber2.Height = nHeight
        Amber2.BackColor = MainForm.BackColor

        Green3.Width = nWidth
        Green3.Left = Red5.Left
        Green3.Top = nTop
        Green3.Height = nHeight
        Green3.BackColor = MainForm.BackColor
    End Sub

    ''' <summary>
    ''' Acts only when the menu item is unchecked and auto-show is on. The form then becomes a
    ''' half-transparent, borderless layer matching the main form's bounds, and is shown after its
    ''' geometry is set.
    ''' </summary>
    Private Sub MaxWindow()
        If Not MainForm.LightsMenuItem.Checked Then
            If MySettings.LightsAutoShow Then
                Me.Opacity = 0.50
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                Me.Top = MainForm.Top
                Me.Left = MainForm.Left
                Me.Width = MainForm.Width
                Me.Height = MainForm.Height
                Me.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Under the same guard as MaxWindow, hides the form first, then restores the border, full
    ''' opacity and the saved geometry, so it is ready as a normal window next time it is shown.
    ''' </summary>
    Private Sub NormalWindow()
        If Not MainForm.LightsMenuItem.Checked Then
            If MySettings.LightsAutoShow Then
                Me.Hide()
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.SizableToolWindow
                Me.Opacity = 1.0
                Me.Left = SaveLeft
                Me.Top = SaveTop
                Me.Width = SaveWidth
                Me.Height = SaveHeight
            End If
        End If
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        StartTimer.Stop()
        ' All four timers are stopped so no sequence runs until an entry point starts one.
        RunTimer.Stop()
        EndTimer.Stop()
        TrackCallTimer.Stop()
        With Me
            ' Width is a third of the working area and height half of that: a 1920 px wide area
            ' gives 640 x 320. The form sits 10 px in from the bottom-right corner.
            .Width = Int(My.Computer.Screen.WorkingArea.Width / 3)
            .Height = Int(.Width / 2)
            .Left = My.Computer.Screen.WorkingArea.Right - .Width - 10
            .Top = My.Computer.Screen.WorkingArea.Bottom - .Height - 10
        End With
        ' Seeds the saved geometry so NormalWindow has values before any Move or Resize happens
        ' with the menu item checked.
        SaveWidth = Me.Width
        SaveHeight = Me.Height
        SaveLeft = Me.Left
        SaveTop = Me.Top
    End Sub
End Class
