' Handles the main form's menu commands and keeps the leaderboard's layout, colours and menu state
' in step with the settings, the powerbase connections and the race. The settings, database and
' race-settings dialogs each report ChangesMade. After a change, the handlers reload the car data
' from MySettings, rebuild Race and restart it in Qualify mode. UpdateActiveMenus then reads
' MainPB.IsOpen, the database test and Race.RaceMode to decide which menus are enabled, the window
' title and whether the countdown clock shows. ResizeLeaderBoard and PreferenceSettings work on
' the same per-car controls in Cars: the first sets their sizes and positions, the second their
' colours and visibility.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

#Region "Menu"
    Private Sub SettingsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsMenuItem.Click
        ' The dialog is modal, so ChangesMade is read only after the user has closed it.
        OptionsForm.ShowDialog()
        If OptionsForm.ChangesMade Then
            ' An open connection is closed and reopened so that changed port or pit settings take
            ' effect. A closed one is opened only when AutoConnect is set; otherwise the
            ' powerbases stay disconnected.
            If MainPB.IsOpen Then
                DisconnectPB()
                ConnectPB()
            ElseIf Not MainPB.IsOpen AndAlso MySettings.AutoConnect Then
                ConnectPB()
            End If

            ' Preferences and car data are reapplied before the race is rebuilt, so the new race
            ' starts with the current drivers, colours and pictures.
            PreferenceSettings()
            LoadCarSettings()

            'Both driver name/digit and colour can be changed
            Race.CreateRace(MySettings.RaceType, MySettings.RaceLimit, MySettings.QualifyTime)
            ' Any change in the options dialog drops whatever race was under way and returns to
            ' qualifying.
            Race.StartRace(RaceControl.RaceModes.Qualify)

            ' Called last because the reconnect and the race restart above both change the state
            ' that the menus and title are built from.
            UpdateActiveMenus()
        End If
    End Sub

    Private Sub ThrottlesMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThrottlesMenuItem.Click
        ' The menu tick mirrors the Throttles window's visibility, so each click flips both
        ' together. TopMost keeps the window above the main form once it is shown.
        If ThrottlesMenuItem.Checked Then
            ThrottlesMenuItem.Checked = False
            Throttles.Visible = False
        Else
            ThrottlesMenuItem.Checked = True
            Throttles.Visible = True
            Throttles.BringToFront()
            Throttles.TopMost = True
        End If
    End Sub

    Private Sub DatabaseMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatabaseMenuItem.Click
        ' Unlike the settings handler, this one neither reconnects the powerbases nor reapplies
        ' preferences; it only reloads the cars and restarts qualifying.
        DatabaseForm.ShowDialog()
        If DatabaseForm.ChangesMade Then
            LoadCarSettings()
            Race.CreateRace(MySettings.RaceType, MySettings.RaceLimit, MySettings.QualifyTime)
            Race.StartRace(RaceControl.RaceModes.Qualify)
        End If
    End Sub

    Private Sub RaceSettingsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RaceSettingsMenuItem.Click
        RaceSettings.ShowDialog()
        ' A change to the race settings can alter how many cars take part, so the cars are
        ' reloaded before the race is rebuilt from RaceType, RaceLimit and QualifyTime.
        If RaceSettings.ChangesMade Then
            LoadCarSettings() 'changes the number of cars!
            Race.CreateRace(MySettings.RaceType, MySettings.RaceLimit, MySettings.QualifyTime)
            Race.StartRace(RaceControl.RaceModes.Qualify)
        End If
    End Sub

    Private Sub HelpMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuItem.Click
        ' Process.Start with a web address hands it to the shell, which opens it in the default
        ' handler.
        System.Diagnostics.Process.Start("http://www.slotcar-console.example/SSDC/saved/ssdc-manual.pdf")
    End Sub

    Private Sub ResultsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultsMenuItem.Click
        ' Same toggle pattern as the throttles window: the tick and the visibility of Results
        ' always change together.
        If ResultsMenuItem.Checked Then
            Results.Visible = False
            ResultsMenuItem.Checked = False
        Else
            Results.Visible = True
            ResultsMenuItem.Checked = True
            Results.BringToFront()
            Results.TopMost = True
        End If
    End Sub

    Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        AboutBox.ShowDialog()
    End Sub

    Private Sub ExitMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        ' Close goes through the form's normal closing path rather than ending the process
        ' directly.
        Close()
    End Sub

    Private Sub WebsiteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebsiteMenuItem.Click
        System.Diagnostics.Process.Start("http://www.slotcar-console.example/SSDC")
    End Sub

    Private Sub RaceStartMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RaceStartMenuItem.Click
        ' These race commands are enabled by UpdateActiveMenus only while the connected base
        ' reports PBPro. Start is offered in Qualify mode; stop, pause and resume are offered
        ' while a race is on.
        MainPB.StartRace(Powerbase.StartType.Random)
    End Sub

    Private Sub RacePauseMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RacePauseMenuItem.Click
        MainPB.PauseRace()
    End Sub

    Private Sub RaceResumeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RaceResumeMenuItem.Click
        MainPB.ResumeRace()
    End Sub

    Private Sub RaceStopMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RaceStopMenuItem.Click
        MainPB.StopRace()
    End Sub

    Private Sub TraceMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TraceMenuItem.Click
        ' A tick means a trace file is open. Unticking closes it. Ticking asks for a file name
        ' first, and if the dialog is cancelled nothing is opened and the item stays unticked.
        If TraceMenuItem.Checked Then
            MainPB.CloseTraceFile()
            TraceMenuItem.Checked = False
        Else
            SaveFileDialog.Title = "Save trace file as..."
            SaveFileDialog.Filter = "Text files (*.txt)|*.txt"
            ' The default name uses the format "MMM dd HHmm": an abbreviated month name, the day,
            ' then the 24-hour time with no colon, so the name contains no characters that are
            ' invalid in a file name.
            SaveFileDialog.FileName = "Trace " + Now.ToString("MMM dd HHmm") + ".txt"
            If SaveFileDialog.ShowDialog = DialogResult.OK Then
                MainPB.OpenTraceFile(SaveFileDialog.FileName)
                TraceMenuItem.Checked = True
            End If
        End If
    End Sub

    Private Sub LightsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LightsMenuItem.Click
        ' Unlike the throttles and results toggles, hiding the lights window also clears TopMost.
        If LightsMenuItem.Checked Then
            LightsMenuItem.Checked = False
            Lights.Visible = False
            Lights.TopMost = False
        Else
            LightsMenuItem.Checked = True
            Lights.Visible = True
            Lights.BringToFront()
            Lights.TopMost = True
        End If
    End Sub

#End Region

    Private Sub LedCountdownClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LedCountdownClock.Click
        ' Clicking the clock restarts qualifying, but only while in Qualify mode; during a race
        ' the click does nothing.
        If Race.RaceMode = RaceControl.RaceModes.Qualify Then
            Race.StartRace(RaceControl.RaceModes.Qualify)
        End If
    End Sub

    Private Sub LedCountdownClock_Alarm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LedCountdownClock.Alarm
        ' The clock is disabled first so that it cannot raise the alarm again. Only a qualifying
        ' session is ended here; in any other mode the alarm just stops the clock.
        LedCountdownClock.Enabled = False
        If Race.RaceMode = RaceControl.RaceModes.Qualify Then
            Race.EndRace()
        End If
    End Sub

    'Connects the Main powerbase and if configured PitLane powerbase
    Private Sub ConnectPB()
        ' Does nothing if the main base is already open. The pit base is opened only if the main
        ' base opened successfully and a port other than "None" is configured.
        If Not MainPB.IsOpen Then
            MainPB.Open(MySettings.SFPort, Powerbase.PBType.StartFinish, False)
            If MainPB.IsOpen AndAlso MySettings.PLPort <> "None" Then
                ' PLType 1 opens the pit base as PitEntry and 2 as PitEntryExit; any other value
                ' leaves it closed. The main base is always opened with False as its last
                ' argument, while the pit base uses MySettings.PLPro.
                Select Case MySettings.PLType
                    Case 1
                        PLPB.Open(MySettings.PLPort, Powerbase.PBType.PitEntry, MySettings.PLPro)
                    Case 2
                        PLPB.Open(MySettings.PLPort, Powerbase.PBType.PitEntryExit, MySettings.PLPro)
                End Select
            End If
        End If
    End Sub

    'Disconnects the Main powerbase and (if connected) the Pit Lane
    Private Sub DisconnectPB()
        ' Each base is checked on its own, so this can be called when either or both are already
        ' closed.
        If MainPB.IsOpen Then MainPB.Close()
        If PLPB.IsOpen Then PLPB.Close()
    End Sub

    ''' <summary>
    ''' Sizes and places every car's row of controls, plus the banner labels and the countdown
    ''' clock, in proportion to the client area. Only horizontal positions and sizes are set for the
    ''' per-car controls; their Top values are not changed here. Assignments to Integer variables
    ''' round the Double results.
    ''' </summary>
    Public Sub ResizeLeaderBoard()
        Dim ThisCar As Car
        Dim DriverFont As Font
        Dim DriverFontSize As Integer
        Dim CellHeight As Integer 'height of a LED span
        Dim LabelLeft As Integer
        Dim CellGap As Integer 'gap between LED spans
        Dim CarFont As Font
        Dim CarFontSize As Integer
        Dim LabelTop As Integer
        Dim BannerHeight As Integer
        Dim RowGap As Integer
        Dim CellWidth As Integer 'width of a LED span

        'Don't do the resize if the form is minimised...
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        'Calculated constants
        BannerHeight = 30 'a little extra so the grid headings won't overlap the countdown (if there is one)
        ' Worked example for a 1000x600 client area: LabelTop = 18. CellHeight = (600 - 30 - 105)
        ' / 6 = 77.5, which rounds to 78.
        LabelTop = Me.ClientRectangle.Height * 0.03
        RowGap = 15
        LabelLeft = 15 'offset for label text
        ' Six car rows share the height left below the banner, with seven row gaps between and
        ' around them.
        CellHeight = (Me.ClientRectangle.Height - BannerHeight - RowGap * 7) / 6
        If CellHeight <= 0 Then CellHeight = 1

        'Calculated segment width to maintain the image aspect ratio of LED(s)
        CellWidth = (Me.ClientRectangle.Width - 6 * LabelLeft) / 6.15
        If CellWidth <= 0 Then CellWidth = 1
        ' Width is capped at 1.5 times the height, and the height is then derived back from the
        ' width so every cell keeps a 3:2 shape. In the example the cap gives 117 and the height
        ' stays at 78.
        CellWidth = Math.Min(CellWidth, CellHeight * 1.5)
        CellHeight = CellWidth / 1.5

        'Calculated gap between LED(s)
        CellGap = (Me.ClientRectangle.Width - CellWidth * 6.15 - LabelLeft * 2) / 4

        'Calculated font sizes
        CarFontSize = Math.Min(LabelTop, (CellWidth + CellGap) / 6)
        DriverFontSize = Math.Min(CellHeight, (CellWidth + CellGap) / 5)
        CarFont = New Font(CarLabel.Font.Name, CarFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
        DriverFont = New Font(Driver1.Font.Name, DriverFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
        CarLabel.Font = CarFont
        LapTimeLabel.Font = CarFont
        FuelLabel.Font = CarFont
        DiffTimeLabel.Font = CarFont
        LapLabel.Font = CarFont

        ' Each control's Left is chained off the Right of the one before it, so the order of these
        ' assignments within the loop matters.
        For Each ThisCar In Cars
            'Car detail
            ThisCar.DriverControl.Left = LabelLeft
            ThisCar.DriverControl.Font = DriverFont

            'Car image
            ThisCar.PictureControl.Left = LabelLeft
            ThisCar.PictureControl.Width = CellWidth
            ThisCar.PictureControl.Height = CellHeight

            'Lap time
            ThisCar.LapTimeControl.Left = ThisCar.PictureControl.Right + CellGap
            ThisCar.LapTimeControl.Width = CellWidth
            ' The lap time uses the top 60% of the cell height. Its segment width and spacing
            ' scale with that height, one fifteenth each.
            ThisCar.LapTimeControl.Height = CellHeight * 0.6
            ThisCar.LapTimeControl.SegmentWidth = CellHeight * 0.6 / 15
            ThisCar.LapTimeControl.Spacing = CellHeight * 0.6 / 15

            'Best time
            ThisCar.BestTimeControl.Width = CellWidth * 0.4 / 0.6
            ThisCar.BestTimeControl.Height = CellHeight * 0.4
            ThisCar.BestTimeControl.Left = ThisCar.LapTimeControl.Right - ThisCar.BestTimeControl.Width
            ThisCar.BestTimeControl.SegmentWidth = CellHeight * 0.4 / 15
            ThisCar.BestTimeControl.Spacing = CellHeight * 0.4 / 15

            'Fuel gauge
            ThisCar.FuelControl.Left = ThisCar.LapTimeControl.Right + CellGap
            ThisCar.FuelControl.Width = CellWidth
            ThisCar.FuelControl.Height = Math.Min(CellWidth, CellHeight)

            'Pit lane entry
            ThisCar.PitlaneControl.Left = ThisCar.FuelControl.Right
            ThisCar.PitlaneControl.Width = CellWidth * 0.15
            ThisCar.PitlaneControl.Height = ThisCar.PitlaneControl.Width

            'Pit lane penalty indicator
            ThisCar.PenaltyControl.Left = ThisCar.FuelControl.Right
            ThisCar.PenaltyControl.Width = CellWidth * 0.15
            ThisCar.PenaltyControl.Height = ThisCar.PitlaneControl.Width * 2

            ThisCar.SpeedUpControl.Left = ThisCar.FuelControl.Right
            ThisCar.SpeedUpControl.Width = ThisCar.PitlaneControl.Width
            ThisCar.SpeedUpControl.Height = ThisCar.SpeedUpControl.Width
            ThisCar.CounterControl.Left = ThisCar.FuelControl.Right
            ThisCar.CounterControl.Width = ThisCar.PitlaneControl.Width
            ThisCar.CounterControl.Height = ThisCar.CounterControl.Width
            ThisCar.CounterControl.SegmentWidth = CellHeight * 0.2 / 15
            ThisCar.CounterControl.Spacing = CellHeight * 0.2 / 15
            ThisCar.SpeedDownControl.Left = ThisCar.FuelControl.Right
            ThisCar.SpeedDownControl.Width = ThisCar.PitlaneControl.Width
            ThisCar.SpeedDownControl.Height = ThisCar.SpeedUpControl.Width

            'Time difference
            ThisCar.DiffControl.Left = ThisCar.PitlaneControl.Right + CellGap
            ThisCar.DiffControl.Width = CellWidth * 2
            ThisCar.DiffControl.Height = CellHeight
            ThisCar.DiffControl.SegmentWidth = CellHeight / 15
            ThisCar.DiffControl.Spacing = CellHeight / 15

            'Lap count
            ThisCar.LapControl.Left = ThisCar.DiffControl.Right + CellGap
            ThisCar.LapControl.Width = CellWidth
            ThisCar.LapControl.Height = CellHeight
            ThisCar.LapControl.SegmentWidth = CellHeight / 15
            ThisCar.LapControl.Spacing = CellHeight / 15
        Next

        'labels on the banner row
        CarLabel.Left = LabelLeft
        CarLabel.Top = BannerHeight
        LapTimeLabel.Left = CarLabel.Left + CellWidth + CellGap
        LapTimeLabel.Top = BannerHeight
        FuelLabel.Left = LapTimeLabel.Left + CellWidth + CellGap
        FuelLabel.Top = BannerHeight
        DiffTimeLabel.Left = FuelLabel.Left + CellWidth * 1.15 + CellGap
        DiffTimeLabel.Top = BannerHeight
        LapLabel.Left = DiffTimeLabel.Left + CellWidth * 2 + CellGap
        LapLabel.Top = BannerHeight

        'Countdown clock
        LedCountdownClock.Height = CarFontSize * 1.25
        LedCountdownClock.Width = LedCountdownClock.Height * 2.5
        LedCountdownClock.Left = Me.ClientRectangle.Right - LedCountdownClock.Width - 5
        LedCountdownClock.SegmentWidth = LedCountdownClock.Height / 15
        LedCountdownClock.Spacing = LedCountdownClock.Height / 15
        LedCountdownClock.Top = BannerHeight

    End Sub

    'Reload the set of active cars from db (driver name/cart/pace car info)
    Public Sub LoadCarSettings()
        ' LoadData is called for indices 1 to 6, each with that car's slot of car, driver and
        ' throttle settings.
        Cursor.Current = Cursors.WaitCursor

        'This will load 6 car names
        Cars(1).LoadData(MySettings.Car1, MySettings.Driver1, MySettings.Throttle1)
        Cars(2).LoadData(MySettings.Car2, MySettings.Driver2, MySettings.Throttle2)
        Cars(3).LoadData(MySettings.Car3, MySettings.Driver3, MySettings.Throttle3)
        Cars(4).LoadData(MySettings.Car4, MySettings.Driver4, MySettings.Throttle4)
        Cars(5).LoadData(MySettings.Car5, MySettings.Driver5, MySettings.Throttle5)
        Cars(6).LoadData(MySettings.Car6, MySettings.Driver6, MySettings.Throttle6)

        'change the foreground colours of the labels and LED(s)
        For Each MyCar As Car In Cars
            MyCar.DriverControl.ForeColor = MyCar.Colour
            MyCar.LapTimeControl.OnColor = MyCar.Colour
            MyCar.BestTimeControl.OnColor = MyCar.Colour
            MyCar.DiffControl.OnColor = MyCar.Colour
            MyCar.LapControl.OnColor = MyCar.Colour
            MyCar.DriverControl.Text = MyCar.Driver

            'Change the counter colour
            MyCar.CounterControl.OnColor = MyCar.Colour

            'Load the car picture
            Try
                ' If the picture cannot be loaded for any reason, the blank image resource is used
                ' instead, so one bad picture neither stops the loop nor leaves the previous car's
                ' image showing.
                MyCar.PictureControl.Load(MyCar.Picture)
            Catch ex As Exception
                MyCar.PictureControl.Image = My.Resources.ImageBlank
            End Try
        Next
        Cursor.Current = Cursors.Default
    End Sub

    ' Apply the various preference settings to the program
    ' Don't need to reset the Race as it is possible to change the
    ' driver without having to rename the car
    Private Sub PreferenceSettings()
        Cursor.Current = Cursors.WaitCursor

        If MySettings.DisplayDriverName Then
            CarLabel.Text = "Driver"
            For Each ThisCar As Car In Cars
                ' Cars that are not visible are left untouched, so their picture and driver
                ' controls keep whatever visibility they had.
                If ThisCar.Visible Then
                    ThisCar.PictureControl.Visible = False
                    ThisCar.DriverControl.Visible = True
                End If
            Next
        Else
            CarLabel.Text = "Car"
            For Each ThisCar As Car In Cars
                If ThisCar.Visible Then
                    ThisCar.PictureControl.Visible = True
                    ThisCar.DriverControl.Visible = False
                End If
            Next
        End If

        If MySettings.BlackBackground Then
            BackColor = Color.Black
            CarLabel.ForeColor = Color.White
            LapTimeLabel.ForeColor = Color.White
            FuelLabel.ForeColor = Color.White
            DiffTimeLabel.ForeColor = Color.White
            LapLabel.ForeColor = Color.White
            LedCountdownClock.BackColor = Color.Black
            LedCountdownClock.OnColor = Color.White
            ' With LEDOutline set, unlit segments get a colour just off the background so the
            ' digit outline stays faintly visible; without it they match the background and
            ' disappear.
            If MySettings.LEDOutline Then
                LedCountdownClock.OffColor = Color.FromArgb(30, 30, 30)
            Else
                LedCountdownClock.OffColor = Color.Black
            End If
            LedCountdownClock.BackGroundImage = Nothing

            For Each ThisCar As Car In Cars
                ThisCar.LapTimeControl.BackColor = Color.Black
                ThisCar.BestTimeControl.BackColor = Color.Black
                ThisCar.FuelControl.BackColor = Color.Black
                ThisCar.FuelControl.Captions(0).Color = Color.White
                ThisCar.FuelControl.Scales(0).Ticks(0).BackColor = Color.White
                ThisCar.FuelControl.Scales(0).Ticks(0).LabelColor = Color.White
                ThisCar.FuelControl.Scales(0).Ticks(1).BackColor = Color.White
                ' A low fuel level takes precedence and turns the needle red. When the tank is
                ' empty the needle is drawn in the background colour, so it blends into the gauge.
                If ThisCar.FuelLow Then
                    ThisCar.FuelControl.Scales(0).Needles(0).BackColor = Color.Red
                ElseIf ThisCar.FuelEmpty Then
                    ThisCar.FuelControl.Scales(0).Needles(0).BackColor = Color.Black
                Else
                    ThisCar.FuelControl.Scales(0).Needles(0).BackColor = Color.White
                End If
                ThisCar.PitlaneControl.BackColor = Color.Black
                ThisCar.PenaltyControl.BackColor = Color.Black
                ThisCar.CounterControl.BackColor = Color.Black
                ThisCar.DiffControl.BackColor = Color.Black
                ThisCar.LapControl.BackColor = Color.Black
                If MySettings.LEDOutline Then
                    ThisCar.LapTimeControl.OffColor = Color.FromArgb(30, 30, 30)
                    ThisCar.BestTimeControl.OffColor = Color.FromArgb(30, 30, 30)
                    ThisCar.DiffControl.OffColor = Color.FromArgb(30, 30, 30)
                    ThisCar.LapControl.OffColor = Color.FromArgb(30, 30, 30)
                    ThisCar.CounterControl.OffColor = Color.FromArgb(30, 30, 30)
                Else
                    ThisCar.LapTimeControl.OffColor = Color.Black
                    ThisCar.BestTimeControl.OffColor = Color.Black
                    ThisCar.DiffControl.OffColor = Color.Black
                    ThisCar.LapControl.OffColor = Color.Black
                    ThisCar.CounterControl.OffColor = Color.Black
                End If
            Next
        Else
            ' Mirror of the black branch above, with black and white swapped and light grey for
            ' the unlit LED outline.
            BackColor = Color.White
            CarLabel.ForeColor = Color.Black
            LapTimeLabel.ForeColor = Color.Black
            FuelLabel.ForeColor = Color.Black
            DiffTimeLabel.ForeColor = Color.Black
            LapLabel.ForeColor = Color.Black
            LedCountdownClock.BackColor = Color.White
            LedCountdownClock.OnColor = Color.Black
            If MySettings.LEDOutline Then
                LedCountdownClock.OffColor = Color.FromArgb(240, 240, 240)
            Else
                LedCountdownClock.OffColor = Color.White
            End If
            LedCountdownClock.BackGroundImage = Nothing

            For Each ThisCar As Car In Cars
                ThisCar.LapTimeControl.BackColor = Color.White
                ThisCar.BestTimeControl.BackColor = Color.White
                ThisCar.FuelControl.BackColor = Color.White
                ThisCar.FuelControl.Captions(0).Color = Color.Black
                ThisCar.FuelControl.Scales(0).Ticks(0).BackColor = Color.Black
                ThisCar.FuelControl.Scales(0).Ticks(0).LabelColor = Color.Black
                ThisCar.FuelControl.Scales(0).Ticks(1).BackColor = Color.Black
                If ThisCar.FuelLow Then
                    ThisCar.FuelControl.Scales(0).Needles(0).BackColor = Color.Red
                ElseIf ThisCar.FuelEmpty Then
                    ThisCar.FuelControl.Scales(0).Needles(0).BackColor = Color.White
                Else
                    ThisCar.FuelControl.Scales(0).Needles(0).BackColor = Color.Black
                End If
                ThisCar.PitlaneControl.BackColor = Color.White
                ThisCar.PenaltyControl.BackColor = Color.White
                ThisCar.CounterControl.BackColor = Color.White
                ThisCar.DiffControl.BackColor = Color.White
                ThisCar.LapControl.BackColor = Color.White
                If MySettings.LEDOutline Then
                    ThisCar.LapTimeControl.OffColor = Color.FromArgb(240, 240, 240)
                    ThisCar.BestTimeControl.OffColor = Color.FromArgb(240, 240, 240)
                    ThisCar.DiffControl.OffColor = Color.FromArgb(240, 240, 240)
                    ThisCar.LapControl.OffColor = Color.FromArgb(240, 240, 240)
                    ThisCar.CounterControl.OffColor = Color.FromArgb(240, 240, 240)
                Else
                    ThisCar.LapTimeControl.OffColor = Color.White
                    ThisCar.BestTimeControl.OffColor = Color.White
                    ThisCar.DiffControl.OffColor = Color.White
                    ThisCar.LapControl.OffColor = Color.White
                    ThisCar.CounterControl.OffColor = Color.White
                End If
            Next
        End If

        'Lights and Throttle forms
        Lights.ReDraw()
        Throttles.ReDraw()

        'Re-display the default (first) throttle settings on the pace entry screen
        DatabaseForm.UpdateThrottleChart()

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Can be called at any time to rebuild the menu, title and clock state from scratch, using the
    ''' database test, the connection state and the current race mode and type.
    ''' </summary>
    Public Sub UpdateActiveMenus()
        '(re)set the active state of the menu system...
        '-parts depend on whether or not the database is available
        '-parts depend on whether or not racing is currently underway
        Dim titlePrefix As String
        Dim okDB As Boolean

        'make sure there is a database present before we activate anything
        okDB = TestDB(MySettings.DBFile)

        'always possible...
        AutoConnectMenuItem.Enabled = True
        AutoConnectMenuItem.Checked = MySettings.AutoConnect
        TraceMenuItem.Enabled = True
        EditPaceThrottleMenuItem.Enabled = okDB
        SettingsMenuItem.Enabled = True
        DatabaseMenuItem.Enabled = okDB
        ExitMenuItem.Enabled = True
        RaceSettingsMenuItem.Enabled = okDB
        ThrottlesMenuItem.Enabled = True
        ResultsMenuItem.Enabled = True
        HelpMenuItem.Enabled = True
        WebsiteMenuItem.Enabled = True
        AboutMenuItem.Enabled = True
        HistoryMenuItem.Enabled = okDB

        'and now consider the state of the powerbase connection(s)
        If MainPB.IsOpen Then
            If MainPB.PBPro Then
                ' The version is shown as Major.MinorRelease, with no separator between minor and
                ' release: for example, 1, 2 and 3 give "v1.23".
                titlePrefix = "Scalextric Sport Digital Console - Connected to PBPro v" + CStr(MainPB.VersionMajor) + "." + CStr(MainPB.VersionMinor) + CStr(MainPB.VersionRelease) + " - "
            Else
                titlePrefix = "Scalextric Sport Digital Console - "
            End If
            ConnectMenuItem.Enabled = False
            DisconnectMenuItem.Enabled = True
            RecordCarMenuItem.Enabled = okDB

            'set the state of the menu options according to what is going on
            Select Case Race.RaceMode
                ' While a race is starting, running or ending, settings and reset are locked. Race
                ' modes other than those listed leave the menus, title and clock exactly as they
                ' were.
                Case RaceControl.RaceModes.RaceStart, RaceControl.RaceModes.RaceRun, RaceControl.RaceModes.RaceEnd
                    'A race is in progress...
                    Select Case Race.RaceType
                        ' A lap-limited race hides the clock. A time-limited race shows it only
                        ' while running, not during the start or end phases.
                        Case RaceControl.RaceTypes.TypeGRP
                            'Race is lap limited
                            Me.Text = titlePrefix + "Race (Lap Limited)"
                            LedCountdownClock.Visible = False
                        Case RaceControl.RaceTypes.TypeEND
                            'Race is time limited
                            Me.Text = titlePrefix + "Race (Time Limited)"
                            If Race.RaceMode = RaceControl.RaceModes.RaceRun Then
                                LedCountdownClock.Visible = True
                            Else
                                LedCountdownClock.Visible = False
                            End If
                    End Select

                    'Race settings can't be changed and no reset is possible while a race is on
                    RaceSettingsMenuItem.Enabled = False
                    ResetMenuItem.Enabled = False

                    ' Only a PBPro base accepts race commands from the program. Start is disabled
                    ' here because a race is already on.
                    If MainPB.PBPro Then
                        RaceStartMenuItem.Enabled = False
                        RaceStopMenuItem.Enabled = True
                        RacePauseMenuItem.Enabled = True
                        RaceResumeMenuItem.Enabled = True
                    Else
                        'Current firmware in non pico based Powerbases means that all racing is controlled by the
                        'Powerbases themselves. All SSDC can do is to copy the settings of the powerbases to the program
                        'So a race will be started by the physical start/finish lights, and controlled by the powerbases
                        'buttons and switches. So basically if there's one of this type of powerbase in use, then the
                        'program can do nothing while a race is on.
                        RaceStartMenuItem.Enabled = False
                        RaceStopMenuItem.Enabled = False
                        RacePauseMenuItem.Enabled = False
                        RaceResumeMenuItem.Enabled = False
                    End If

                Case RaceControl.RaceModes.Qualify
                    'Set the menu for Qualify mode
                    Me.Text = titlePrefix + "Qualify"
                    LedCountdownClock.Visible = True

                    RaceSettingsMenuItem.Enabled = True
                    ResetMenuItem.Enabled = True
                    'Same as above
                    If MainPB.PBPro Then
                        RaceStartMenuItem.Enabled = True
                        RaceStopMenuItem.Enabled = False
                        RacePauseMenuItem.Enabled = False
                        RaceResumeMenuItem.Enabled = False
                    Else
                        'See comments above:
                        RaceStartMenuItem.Enabled = False
                        RaceStopMenuItem.Enabled = False
                        RacePauseMenuItem.Enabled = False
                        RaceResumeMenuItem.Enabled = False
                    End If
            End Select
        Else
            'No powerbase connected
            Me.Text = "Scalextric Sport Digital Console - Disconnected"
            LedCountdownClock.Visible = False 'in case a race is underway, but the powerbase has been disconnected
            ConnectMenuItem.Enabled = True
            DisconnectMenuItem.Enabled = False
            RecordCarMenuItem.Enabled = False
            RaceSettingsMenuItem.Enabled = False
            ResetMenuItem.Enabled = False
            'No powerbase, so nothing going on
            RaceStartMenuItem.Enabled = False
            RacePauseMenuItem.Enabled = False
            RaceResumeMenuItem.Enabled = False
            RaceStopMenuItem.Enabled = False
        End If

    End Sub

End Class
