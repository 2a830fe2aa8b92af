' Runs the main form's startup, shutdown, resize and menu events for a six-car race display. On
' load it binds each car's on-screen controls, hides them, fills the screen's working area and
' loads settings, then may connect on its own. A message filter maps the F1–F5 keys to the reset,
' start, pause, resume and stop menu items. Connecting runs ConnectPB, builds a race from the
' saved settings and starts qualifying. UpdateActiveMenus is called after setup, connect and
' disconnect so the menu items match the current state.
Option Explicit On


Imports System.Math
Imports System.Media
Imports GMS.Instruments.NumericLed
Imports GMS.Instruments.LED
Imports GMS.Instruments.AGauge
Imports System.Xml.XPath
Imports ZedGraph

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    ''' <summary>
    ''' Because Load registers the form as a message filter, this sees every message in the
    ''' application's loop before any control does. Returning True swallows the message, so F1–F5
    ''' never reach the focused control, even when the matching menu item is disabled and nothing
    ''' happens.
    ''' </summary>
    Public Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage

        ' The default of False lets every message that is not a key-down fall through the If and
        ' pass on unchanged.
        PreFilterMessage = False
        ' Clearing the Keys.Modifiers bits leaves only the key code, so the Select below compares
        ' against bare key values such as Keys.F1.
        Dim keycode As System.Windows.Forms.Keys = CType(CInt(m.WParam) And Not System.Windows.Forms.Keys.Modifiers, System.Windows.Forms.Keys)

        ' Only WM_KEYDOWN is examined, so key-up messages and Alt-combination keys, which arrive
        ' as a separate system message, are not intercepted.
        If m.Msg = WM_KEYDOWN Then
            Select Case keycode
                Case Is = Windows.Forms.Keys.F1
                    If ResetMenuItem.Enabled Then ResetMenuItem.PerformClick()
                    Return True
                Case Is = Windows.Forms.Keys.F2
                    If RaceStartMenuItem.Enabled Then RaceStartMenuItem.PerformClick()
                    Return True
                Case Is = Windows.Forms.Keys.F3
                    If RacePauseMenuItem.Enabled Then RacePauseMenuItem.PerformClick()
                    Return True
                Case Is = Windows.Forms.Keys.F4
                    If RaceResumeMenuItem.Enabled Then RaceResumeMenuItem.PerformClick()
                    Return True
                Case Is = Windows.Forms.Keys.F5
                    If RaceStopMenuItem.Enabled Then RaceStopMenuItem.PerformClick()
                    Return True
                Case Else
                    Return False
            End Select
        End If

    End Function

    ''' <summary>
    ''' The splash form stays up while controls are bound, settings are loaded and the leaderboard
    ''' is laid out, and is closed and disposed only after ResizeLeaderBoard.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim workingform As SplashScreen = New SplashScreen

        'create filter for f1 message
        Application.AddMessageFilter(Me)

        workingform.Show()

        'attach controls to post back as reference container 1
        Cars(1).PictureControl = Picture1
        ' Each Cars slot from 1 to 6 gets the same set of controls, so the race code can update a
        ' car's row through its Car object. MainForm_Resize tests Cars(1).PictureControl to tell
        ' whether this binding has happened yet.
        Cars(1).DriverControl = Driver1
        Cars(1).LapTimeControl = LapTime1
        Cars(1).BestTimeControl = BestTime1
        Cars(1).FuelControl = Fuel1
        Cars(1).DiffControl = DiffTime1
        Cars(1).LapControl = Lap1
        Cars(1).PitlaneControl = Pitlane1
        Cars(1).ThrottleControl = Throttles.Throttle1
        Cars(1).BrakeControl = Throttles.Brake1
        Cars(1).LChangeControl = Throttles.LChange1
        Cars(1).SpeedUpControl = SpeedUp1
        Cars(1).SpeedDownControl = SpeedDown1
        Cars(1).CounterControl = Variance1
        Cars(1).PenaltyControl = Penalty1

        Cars(2).PictureControl = Picture2
        Cars(2).DriverControl = Driver2
        Cars(2).LapTimeControl = LapTime2
        Cars(2).BestTimeControl = BestTime2
        Cars(2).FuelControl = Fuel2
        Cars(2).DiffControl = DiffTime2
        Cars(2).LapControl = Lap2
        Cars(2).PitlaneControl = Pitlane2
        Cars(2).ThrottleControl = Throttles.Throttle2
        Cars(2).BrakeControl = Throttles.Brake2
        Cars(2).LChangeControl = Throttles.LChange2
        Cars(2).SpeedUpControl = SpeedUp2
        Cars(2).SpeedDownControl = SpeedDown2
        Cars(2).CounterControl = Variance2
        Cars(2).PenaltyControl = Penalty2

        Cars(3).PictureControl = Picture3
        Cars(3).DriverControl = Driver3
        Cars(3).LapTimeControl = LapTime3
        Cars(3).BestTimeControl = BestTime3
        Cars(3).FuelControl = Fuel3
        Cars(3).DiffControl = DiffTime3
        Cars(3).LapControl = Lap3
        Cars(3).PitlaneControl = Pitlane3
        Cars(3).ThrottleControl = Throttles.Throttle3
        Cars(3).BrakeControl = Throttles.Brake3
        Cars(3).LChangeControl = Throttles.LChange3
        Cars(3).SpeedUpControl = SpeedUp3
        Cars(3).SpeedDownControl = SpeedDown3
        Cars(3).CounterControl = Variance3
        Cars(3).PenaltyControl = Penalty3

        Cars(4).PictureControl = Picture4
        Cars(4).DriverControl = Driver4
        Cars(4).LapTimeControl = LapTime4
        Cars(4).BestTimeControl = BestTime4
        Cars(4).FuelControl = Fuel4
        Cars(4).DiffControl = DiffTime4
        Cars(4).LapControl = Lap4
        Cars(4).PitlaneControl = Pitlane4
        Cars(4).ThrottleControl = Throttles.Throttle4
        Cars(4).BrakeControl = Throttles.Brake4
        Cars(4).LChangeControl = Throttles.LChange4
        Cars(4).SpeedUpControl = SpeedUp4
        Cars(4).SpeedDownControl = SpeedDown4
        Cars(4).CounterControl = Variance4
        Cars(4).PenaltyControl = Penalty4

        Cars(5).PictureControl = Picture5
        Cars(5).DriverControl = Driver5
        Cars(5).LapTimeControl = LapTime5
        Cars(5).BestTimeControl = BestTime5
        Cars(5).FuelControl = Fuel5
        Cars(5).DiffControl = DiffTime5
        Cars(5).LapControl = Lap5
        Cars(5).PitlaneControl = Pitlane5
        Cars(5).ThrottleControl = Throttles.Throttle5
        Cars(5).BrakeControl = Throttles.Brake5
        Cars(5).LChangeControl = Throttles.LChange5
        Cars(5).SpeedUpControl = SpeedUp5
        Cars(5).SpeedDownControl = SpeedDown5
        Cars(5).CounterControl = Variance5
        Cars(5).PenaltyControl = Penalty5

        Cars(6).PictureControl = Picture6
        Cars(6).DriverControl = Driver6
        Cars(6).LapTimeControl = LapTime6
        Cars(6).BestTimeControl = BestTime6
        Cars(6).FuelControl = Fuel6
        Cars(6).DiffControl = DiffTime6
        Cars(6).LapControl = Lap6
        Cars(6).PitlaneControl = Pitlane6
        Cars(6).ThrottleControl = Throttles.Throttle6
        Cars(6).BrakeControl = Throttles.Brake6
        Cars(6).LChangeControl = Throttles.LChange6
        Cars(6).SpeedUpControl = SpeedUp6
        Cars(6).SpeedDownControl = SpeedDown6
        Cars(6).CounterControl = Variance6
        Cars(6).PenaltyControl = Penalty6

        'hide all cars
        For Each Car As Car In Cars
            ' Every bound control is dereferenced here, so each Car in Cars must already have its
            ' controls assigned above. The speed buttons are disabled as well as hidden so they
            ' cannot be clicked.
            Car.PictureControl.Visible = False
            Car.LapTimeControl.Visible = False
            Car.BestTimeControl.Visible = False
            Car.FuelControl.Visible = False
            Car.PitlaneControl.Visible = False
            Car.PenaltyControl.Visible = False
            Car.DiffControl.Visible = False
            Car.LapControl.Visible = False
            Car.DriverControl.Visible = False
            Car.SpeedDownControl.Visible = False
            Car.SpeedDownControl.Enabled = False
            Car.CounterControl.Visible = False
            Car.SpeedUpControl.Visible = False
            Car.SpeedUpControl.Enabled = False
        Next

        ' Menus are set for the disconnected state before any connection is tried.
        UpdateActiveMenus()

        ' Sizing to WorkingArea rather than Bounds keeps the form clear of the taskbar.
        Me.Width = My.Computer.Screen.WorkingArea.Width
        Me.Height = My.Computer.Screen.WorkingArea.Height
        Me.Left = My.Computer.Screen.WorkingArea.Left
        Me.Top = My.Computer.Screen.WorkingArea.Top

        ' Settings are loaded before ResizeLeaderBoard runs and before the AutoConnect check below
        ' reads MySettings.
        PreferenceSettings()
        LoadCarSettings()

        ResizeLeaderBoard()

        workingform.Close()
        workingform.Dispose()

        ' SpeakAsync returns at once, so the greeting plays while loading carries on.
        synth.SpeakAsync("Hello and welcome to today's racing.")

        ' Connecting through PerformClick runs the same handler as a manual connect, so the race
        ' is created and qualifying starts in both cases.
        If MySettings.AutoConnect Then
            ConnectMenuItem.PerformClick()
        End If

    End Sub
    ''' <summary>
    ''' Closing the form also closes both MainPB and PLPB.
    ''' </summary>
    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainPB.Close()
        PLPB.Close()
    End Sub

    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize

        ' Resize can fire before Load has bound the controls; while Cars(1).PictureControl is
        ' still Nothing, layout and the race redraw are skipped.
        If Not IsNothing(Cars(1).PictureControl) Then
            ResizeLeaderBoard()

            Race.UpdateRace()
        End If

    End Sub

    ''' <summary>
    ''' The order matters: ConnectPB runs first, then the race is built from the saved type, limit
    ''' and qualify time, and only then is qualifying started.
    ''' </summary>
    Private Sub ConnectMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectMenuItem.Click

        ConnectPB()

        Race.CreateRace(MySettings.RaceType, MySettings.RaceLimit, MySettings.QualifyTime)
        Race.StartRace(RaceControl.RaceModes.Qualify)

        UpdateActiveMenus()

    End Sub

    Private Sub DisconnectMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisconnectMenuItem.Click
        DisconnectPB()
        UpdateActiveMenus()
    End Sub

    Private Sub AutoConnectMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoConnectMenuItem.Click

        ' The checkmark and the saved AutoConnect setting are toggled together. Turning it on also
        ' connects at once if MainPB is not open, but turning it off leaves any open connection as
        ' it is.
        If AutoConnectMenuItem.Checked Then
            AutoConnectMenuItem.Checked = False
            MySettings.AutoConnect = False
            MySettings.Save()
        Else
            AutoConnectMenuItem.Checked = True
            MySettings.AutoConnect = True
            MySettings.Save()

            If Not MainPB.IsOpen Then
                ConnectMenuItem.PerformClick()
            End If
        End If


    End Sub

    Private Sub RecordCarMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecordCarMenuItem.Click

        ' Shown modally, so the main form waits until the recording dialog closes.
        PaceCarRecord.ShowDialog()

    End Sub

    Private Sub EditPaceThrottleMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditPaceThrottleMenuItem.Click

        ' Shown without blocking the main form, and TopMost keeps it in front while the main
        ' window is used.
        PaceCarEdit.TopMost = True
        PaceCarEdit.Show()

        Return

    End Sub

    Private Sub ResetMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetMenuItem.Click

        ' A reset only restarts qualifying; in any other race mode the menu item or F1 has no
        ' effect.
        If Race.RaceMode = RaceControl.RaceModes.Qualify Then
            Race.StartRace(RaceControl.RaceModes.Qualify)
        End If


    End Sub


End Class
