' Fills the options dialog from the shared MySettings object when it opens, and copies every
' control back into MySettings and saves when OK is clicked. Cancel closes without writing. The
' ChangesMade field records which of the two happened. Radio groups are stored as integer codes or
' Powerbase constants, and each load branch has a matching save branch, so the two must change
' together. The fuel spinners snap to fixed steps, using Old* fields that hold each spinner's last
' accepted value.
Partial Public Class OptionsForm
    Inherits System.Windows.Forms.Form

#Region "Form Load and UI logic"

    ''' <summary>
    ''' Builds the port lists from the serial ports present now, then restores each setting. Any
    ''' saved value that no longer matches a list item or spinner range falls back to a default
    ''' instead of failing.
    ''' </summary>
    Private Sub OptionsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        Dim cb As ComboBox

        ' Clearing first means the lists hold only the ports found now, plus the pitlane "None"
        ' entry.
        SFPort.Items.Clear()
        PLPort.Items.Clear()

        ' Only the pitlane list offers "None". The start/finish port has no such option, so an
        ' unknown saved port leaves its text blank.
        PLPort.Items.Add("None")
        For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1 Step 1
            SFPort.Items.Add(My.Computer.Ports.SerialPortNames(i))
            PLPort.Items.Add(My.Computer.Ports.SerialPortNames(i))
        Next
        ' Sorting is turned on after the items are added, so "None" is placed alphabetically among
        ' the port names rather than first.
        SFPort.Sorted = True
        PLPort.Sorted = True

        ' A saved port that is not in the current list is not shown. Start/finish becomes blank
        ' and pitlane becomes "None".
        If Len(MySettings.SFPort) > 0 Then
            If SFPort.Items.Contains(MySettings.SFPort) Then
                SFPort.Text = MySettings.SFPort
            Else
                SFPort.Text = ""
            End If
        Else
            SFPort.Text = ""
        End If
        If Len(MySettings.PLPort) > 0 Then
            If PLPort.Items.Contains(MySettings.PLPort) Then
                PLPort.Text = MySettings.PLPort
            Else
                PLPort.Text = "None"
            End If
        Else
            PLPort.Text = "None"
        End If

        Database.Text = MySettings.DBFile

        PitProCheckBox.Checked = MySettings.PLPro
        ' PLType values other than 1 or 2 leave both radios as the designer set them.
        Select Case MySettings.PLType
            Case 1
                PLType1.Checked = True
            Case 2
                PLType2.Checked = True
        End Select

        PitlaneAddLap.Checked = MySettings.PLAddLap
        PitlaneExitSF.Checked = MySettings.PLExitSF

        ' NumericUpDown throws if Value is set outside Minimum..Maximum, so each saved number is
        ' range-checked before it is assigned.
        If MySettings.RefuelRate >= RefuelRate.Minimum And MySettings.RefuelRate <= RefuelRate.Maximum Then
            RefuelRate.Value = MySettings.RefuelRate
        Else
            RefuelRate.Value = 5
        End If

        ATCEnabled.Checked = MySettings.AutoTrackCallEnabled
        ' The time box is usable only while auto track call is ticked.
        AutoTrackCallTime.Enabled = ATCEnabled.Checked
        If MySettings.AutoTrackCallTime >= AutoTrackCallTime.Minimum And MySettings.AutoTrackCallTime <= AutoTrackCallTime.Maximum Then
            AutoTrackCallTime.Value = MySettings.AutoTrackCallTime
        Else
            AutoTrackCallTime.Value = 1
        End If
        If MySettings.RefuelTime >= RefuelTime.Minimum And MySettings.RefuelTime <= RefuelTime.Maximum Then
            RefuelTime.Value = MySettings.RefuelTime
        Else
            ' The D suffix makes a Decimal literal, the type NumericUpDown.Value uses.
            RefuelTime.Value = 0.5D
        End If

        BlackBackground.Checked = MySettings.BlackBackground
        LEDOutline.Checked = MySettings.LEDOutline
        DisplayDriverName.Checked = MySettings.DisplayDriverName
        DisplayImage.Checked = MySettings.DisplayImage

        ' Codes are 1 = brake, 2 = track call and 3 = disabled, matching OK_Click. Any other
        ' stored code shows as brake.
        Select Case MySettings.BrakeButton
            Case 1
                BrakeBrakeBtn.Checked = True
            Case 2
                BrakeTrackCallBtn.Checked = True
            Case 3
                BrakeDisabledBtn.Checked = True
            Case Else
                BrakeBrakeBtn.Checked = True
        End Select
        DynamicBrakeCheckBox.Checked = MySettings.DynamicBrake

        FuelLoadCheckBox.Checked = MySettings.FuelLoadEnabled
        ' The fuel model decides which pitlane spinner gets the saved FuelPitlane. The other
        ' spinner keeps its designer value. On the power side, a saved value below the spinner's
        ' Minimum is raised to that Minimum.
        If MySettings.FuelModel = Powerbase.FuelModelThrottle Then
            ThrottleSimulation.Checked = True
            FuelPitlaneThrottle.Value = MySettings.FuelPitlane
        Else
            PowerSimulation.Checked = True
            FuelPitlanePower.Value = Math.Max(MySettings.FuelPitlane, FuelPitlanePower.Minimum)
        End If
        Fuel100.Value = MySettings.Fuel100
        Fuel0.Value = MySettings.Fuel0
        Fuel25.Value = MySettings.Fuel25
        Fuel50.Value = MySettings.Fuel50
        Fuel75.Value = MySettings.Fuel75

        ' These snapshots are the baseline the ValueChanged handlers compare against to tell
        ' whether the user stepped up or down.
        OldFuel0 = Fuel0.Value
        OldFuel25 = Fuel25.Value
        OldFuel50 = Fuel50.Value
        OldFuel75 = Fuel75.Value

        ' An unrecognised DisableOnEmpty code shows as Ignore, which OK_Click then saves as
        ' Powerbase.FuelEmptyIgnore.
        Select Case MySettings.DisableOnEmpty
            Case Powerbase.FuelEmptyDisable
                EmptyDisable.Checked = True
            Case Powerbase.FuelEmptySlow
                EmptySlow.Checked = True
            Case Else
                EmptyIgnore.Checked = True
        End Select
        If MySettings.FalseStartBit = True Then
            FalseStart1.Checked = True
        Else
            FalseStart0.Checked = True
        End If
        If MySettings.PowerStartBit = True Then
            PowerStart1.Checked = True
        Else
            PowerStart0.Checked = True
        End If
        ' Two bits encode three choices: both False gives PowerEnd0, slow-only gives PowerEnd1,
        ' and any case with the end bit set gives PowerEnd2. OK_Click never writes both bits True.
        If MySettings.PowerEndBit = False And MySettings.PowerSlowBit = False Then
            PowerEnd0.Checked = True
        ElseIf MySettings.PowerEndBit = False And MySettings.PowerSlowBit = True Then
            PowerEnd1.Checked = True
        Else
            PowerEnd2.Checked = True
        End If
        If MySettings.LastLapBit = True Then
            LastLap1.Checked = True
        Else
            LastLap0.Checked = True
        End If
        If MySettings.TrackCallBit = True Then
            TrackCall1.Checked = True
        Else
            TrackCall0.Checked = True
        End If

        ' The saved LightIF must equal one of these strings exactly to be restored.
        LightInterface.Items.Clear()
        LightInterface.Items.Add("None")
        LightInterface.Items.Add("Parallel Port")
        LightInterface.Items.Add("Phidget LED")
        LightInterface.Items.Add("Phidget InterfaceKit")
        LightInterface.Items.Add("Velleman K8055")
        ' Light timings are loaded only when a real interface was saved. With "None", the seven
        ' spinners keep their designer values.
        If LightInterface.Items.Contains(MySettings.LightIF) And MySettings.LightIF <> "None" Then
            LightInterface.Text = MySettings.LightIF
            Amber.Value = MySettings.Amber
            Red1.Value = MySettings.Red1
            Red2.Value = MySettings.Red2
            Red3.Value = MySettings.Red3
            Red4.Value = MySettings.Red4
            Red5.Value = MySettings.Red5
            Green.Value = MySettings.Green
        Else
            LightInterface.Text = "None"
        End If
        LightsAutoShow.Checked = MySettings.LightsAutoShow

        ' The sound combo boxes are grouped so one loop can build each list. Adding a combo here
        ' also needs a matching Case below and a line in OK_Click.
        Dim cbarray As New Collection
        cbarray.Clear()
        cbarray.Add(SoundGo)
        cbarray.Add(SoundWinner)
        cbarray.Add(SoundLeading)
        cbarray.Add(SoundLap)
        cbarray.Add(SoundFantastic)
        cbarray.Add(SoundPitlane)
        cbarray.Add(SoundPitGo)
        cbarray.Add(SoundPitStop)
        cbarray.Add(SoundRaceExit)
        cbarray.Add(SoundQlyFinish)
        Dim wavename As String

        ' Each Collection item is cast to ComboBox through the loop variable's declared type.
        For Each cb In cbarray
            cb.Items.Clear()
            cb.Items.Add("None")
            cb.Items.Add("Default")
            ' The match is on the control's Name string. A control renamed in the designer falls
            ' to Case Else and shows "Default".
            Select Case cb.Name
                Case "SoundGo"
                    wavename = MySettings.SoundGo
                Case "SoundWinner"
                    wavename = MySettings.SoundWinner
                Case "SoundLeading"
                    ' Only the leading and pit-stop sounds offer a "Speech" choice.
                    cb.Items.Add("Speech")
                    wavename = MySettings.SoundLeading
                Case "SoundLap"
                    wavename = MySettings.SoundLap
                Case "SoundFantastic"
                    wavename = MySettings.SoundFantastic
                Case "SoundPitlane"
                    wavename = MySettings.SoundPitlane
                Case "SoundPitGo"
                    wavename = MySettings.SoundPitGo
                Case "SoundPitStop"
                    cb.Items.Add("Speech")
                    wavename = MySettings.SoundPitStop
                Case "SoundRaceExit"
                    wavename = MySettings.SoundRaceExit
                Case "SoundQlyFinish"
                    wavename = MySettings.SoundQlyFinish
                Case Else
                    wavename = "Default"
            End Select
            ' Every sound except SoundGo gets a "Custom..." entry.
            If cb.Name <> "SoundGo" Then
                cb.Items.Add("Custom...")
            End If
            ' An empty saved value shows as "Default".
            If wavename.Length = 0 Then
                wavename = "Default"
            End If
            ' A saved value outside the fixed entries, such as a custom file path, is appended as
            ' an extra item so it can be displayed and reselected.
            If Not cb.Items.Contains(wavename) Then
                cb.Items.Add(wavename)
            End If
            cb.Text = wavename
        Next

        ' Keeps the dialog above other windows while it is open.
        Me.TopMost = True

    End Sub

    ''' <summary>
    ''' Writes every control back to MySettings using the inverse of the load mappings, persists
    ''' with Save, then closes with ChangesMade set.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        MySettings.SFPort = SFPort.Text
        MySettings.PLPort = PLPort.Text
        MySettings.PLPro = PitProCheckBox.Checked
        ' Any state other than PLType1 checked saves as 2, including when neither radio is
        ' checked.
        If PLType1.Checked = True Then
            MySettings.PLType = 1
        Else
            MySettings.PLType = 2
        End If
        MySettings.PLAddLap = PitlaneAddLap.Checked
        MySettings.PLExitSF = PitlaneExitSF.Checked
        MySettings.RefuelRate = RefuelRate.Value

        MySettings.AutoTrackCallEnabled = ATCEnabled.Checked
        MySettings.AutoTrackCallTime = AutoTrackCallTime.Value
        MySettings.RefuelTime = RefuelTime.Value

        ' Each sound is stored exactly as its text shows: "None", "Default", "Speech", "Custom..."
        ' or an appended file path.
        MySettings.SoundGo = SoundGo.Text
        MySettings.SoundWinner = SoundWinner.Text
        MySettings.SoundLeading = SoundLeading.Text
        MySettings.SoundLap = SoundLap.Text
        MySettings.SoundFantastic = SoundFantastic.Text
        MySettings.SoundPitlane = SoundPitlane.Text
        MySettings.SoundPitGo = SoundPitGo.Text
        MySettings.SoundPitStop = SoundPitStop.Text
        MySettings.SoundRaceExit = SoundRaceExit.Text
        MySettings.SoundQlyFinish = SoundQlyFinish.Text

        MySettings.BlackBackground = BlackBackground.Checked
        MySettings.LEDOutline = LEDOutline.Checked
        MySettings.DisplayDriverName = DisplayDriverName.Checked
        MySettings.DisplayImage = DisplayImage.Checked

        MySettings.DBFile = Database.Text

        MySettings.FuelLoadEnabled = FuelLoadCheckBox.Checked
        ' The four load-point values are saved whichever fuel model is chosen. Only FuelPitlane
        ' depends on the model.
        MySettings.Fuel0 = Fuel0.Value
        MySettings.Fuel25 = Fuel25.Value
        MySettings.Fuel50 = Fuel50.Value
        MySettings.Fuel75 = Fuel75.Value
        If PowerSimulation.Checked = True Then
            MySettings.FuelModel = Powerbase.FuelModelPower
        Else
            MySettings.FuelModel = Powerbase.FuelModelThrottle
        End If
        MySettings.Fuel100 = Fuel100.Value
        ' The pitlane value comes from whichever spinner belongs to the chosen model, mirroring
        ' the load branch.
        If PowerSimulation.Checked = True Then
            MySettings.FuelPitlane = FuelPitlanePower.Value
        Else
            MySettings.FuelPitlane = FuelPitlaneThrottle.Value
        End If

        If EmptyDisable.Checked = True Then
            MySettings.DisableOnEmpty = Powerbase.FuelEmptyDisable
        ElseIf EmptySlow.Checked = True Then
            MySettings.DisableOnEmpty = Powerbase.FuelEmptySlow
        Else
            MySettings.DisableOnEmpty = Powerbase.FuelEmptyIgnore
        End If

        If BrakeBrakeBtn.Checked = True Then
            MySettings.BrakeButton = 1
        ElseIf BrakeTrackCallBtn.Checked = True Then
            MySettings.BrakeButton = 2
        Else
            MySettings.BrakeButton = 3
        End If
        MySettings.DynamicBrake = DynamicBrakeCheckBox.Checked

        ' The light timings are saved even when the interface is "None". Load ignores them in that
        ' case.
        MySettings.LightIF = LightInterface.Text
        MySettings.Amber = Amber.Value
        MySettings.Red1 = Red1.Value
        MySettings.Red2 = Red2.Value
        MySettings.Red3 = Red3.Value
        MySettings.Red4 = Red4.Value
        MySettings.Red5 = Red5.Value
        MySettings.Green = Green.Value
        MySettings.LightsAutoShow = LightsAutoShow.Checked

        MySettings.FalseStartBit = FalseStart1.Checked
        MySettings.PowerStartBit = PowerStart1.Checked
        ' Inverse of the two-bit encoding in the load: PowerEnd0 gives False/False, PowerEnd1
        ' gives slow only, and PowerEnd2 gives end only.
        If PowerEnd0.Checked = True Then
            MySettings.PowerEndBit = False
            MySettings.PowerSlowBit = False
        ElseIf PowerEnd1.Checked = True Then
            MySettings.PowerEndBit = False
            MySettings.PowerSlowBit = True
        Else
            MySettings.PowerEndBit = True
            MySettings.PowerSlowBit = False
        End If
        MySettings.LastLapBit = LastLap1.Checked
        MySettings.TrackCallBit = TrackCall1.Checked

        ' Everything is saved before ChangesMade is set and the form closes.
        MySettings.Save()

        ChangesMade = True
        Me.Close()

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click

        ' Marks that nothing was saved. MySettings keeps its earlier values because nothing was
        ' copied into it.
        ChangesMade = False
        Me.Close()

    End Sub

    ''' <summary>
    ''' Lets the user pick a database file. The choice is kept only if TestDB accepts it. Otherwise
    ''' the path is cleared, and a following OK saves an empty DBFile.
    ''' </summary>
    Private Sub DBLocate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DBLocate.Click

        OpenFileDialog.Title = "Locate database"
        OpenFileDialog.Filter = "Database files (*.mdb)|*.mdb"
        OpenFileDialog.Multiselect = False
        ' Preselects the current path so the dialog opens on it.
        OpenFileDialog.FileName = Database.Text

        If OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If TestDB(OpenFileDialog.FileName) Then
                Database.Text = OpenFileDialog.FileName
            Else
                Database.Text = ""
                MsgBox("You did not select a compatible SSDC database file.  Please try again.")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Pitlane options are enabled only when a real port, different from start/finish, is chosen. A
    ''' clash resets the pitlane port to "None" and warns the user.
    ''' </summary>
    Private Sub PLPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PLPort.SelectedIndexChanged
        If PLPort.Text = "None" Then
            PLType1.Enabled = False
            PLType2.Enabled = False
            PitProCheckBox.Enabled = False
        ElseIf PLPort.Text = SFPort.Text Then
            ' Changing the text to the "None" item changes the selection, which can raise this
            ' handler again. The second pass takes the "None" branch.
            PLPort.Text = "None"
            PLType1.Enabled = False
            PLType2.Enabled = False
            PitProCheckBox.Enabled = False
            MsgBox("The pitlane port cannot be the same as the start/finish port")
        Else
            PLType1.Enabled = True
            PLType2.Enabled = True
            PitProCheckBox.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Repeats the clash check from the start/finish side, so choosing a start/finish port equal to
    ''' the pitlane port clears the pitlane port. This handler toggles only the PLType radios.
    ''' </summary>
    Private Sub SFPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SFPort.SelectedIndexChanged
        If PLPort.Text = "None" Then
            PLType1.Enabled = False
            PLType2.Enabled = False
        ElseIf PLPort.Text = SFPort.Text Then
            PLPort.Text = "None"
            PLType1.Enabled = False
            PLType2.Enabled = False
            MsgBox("The pitlane port cannot be the same as the start/finish port")
        Else
            PLType1.Enabled = True
            PLType2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Example with OldFuel0 at 50: stepping up to 51 jumps to 75, then 76 jumps to 88, then 89
    ''' jumps to 100. Stepping down from 100 to 99 drops to 88. Typing 80 after 50 gives 88. Between
    ''' 50 and 100 only 50, 75, 88 and 100 can stay. Values of 50 and below are untouched.
    ''' </summary>
    Private Sub Fuel0_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fuel0.ValueChanged
        ' For 0% fuel used - round 51-74 up to 75, 76-87 up to 88, and 89-99 up to 100, except if the user is coming back down.
        If Fuel0.Value >= 51 And Fuel0.Value <= 74 Then
            ' Setting Value inside the handler raises ValueChanged again with 75. That value is in
            ' no range, so the nested call only records it in OldFuel0.
            If Fuel0.Value > OldFuel0 Then
                Fuel0.Value = 75
            Else
                Fuel0.Value = 50
            End If
        ElseIf Fuel0.Value >= 76 And Fuel0.Value <= 87 Then
            If Fuel0.Value > OldFuel0 Then
                Fuel0.Value = 88
            Else
                Fuel0.Value = 75
            End If
        ElseIf Fuel0.Value >= 89 And Fuel0.Value <= 99 Then
            If Fuel0.Value > OldFuel0 Then
                Fuel0.Value = 100
            Else
                Fuel0.Value = 88
            End If
        End If
        ' The accepted value becomes the baseline for the next step's direction test.
        OldFuel0 = Fuel0.Value
    End Sub
    ''' <summary>
    ''' Same snapping rule as Fuel0, using OldFuel25 as its baseline.
    ''' </summary>
    Private Sub Fuel25_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fuel25.ValueChanged
        ' For 25% fuel used - round 51-74 up to 75, 76-87 up to 88, and 89-99 up to 100, except if the user is coming back down.
        If Fuel25.Value >= 51 And Fuel25.Value <= 74 Then
            If Fuel25.Value > OldFuel25 Then
                Fuel25.Value = 75
            Else
                Fuel25.Value = 50
            End If
        ElseIf Fuel25.Value >= 76 And Fuel25.Value <= 87 Then
            If Fuel25.Value > OldFuel25 Then
                Fuel25.Value = 88
            Else
                Fuel25.Value = 75
            End If
        ElseIf Fuel25.Value >= 89 And Fuel25.Value <= 99 Then
            If Fuel25.Value > OldFuel25 Then
                Fuel25.Value = 100
            Else
                Fuel25.Value = 88
            End If
        End If
        OldFuel25 = Fuel25.Value
    End Sub
    ''' <summary>
    ''' Same snapping rule as Fuel0, using OldFuel50 as its baseline.
    ''' </summary>
    Private Sub Fuel50_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fuel50.ValueChanged
        ' For 50% fuel used - round 51-74 up to 75, 76-87 up to 88, and 89-99 up to 100, except if the user is coming back down.
        If Fuel50.Value >= 51 And Fuel50.Value <= 74 Then
            If Fuel50.Value > OldFuel50 Then
                Fuel50.Value = 75
            Else
                Fuel50.Value = 50
            End If
        ElseIf Fuel50.Value >= 76 And Fuel50.Value <= 87 Then
            If Fuel50.Value > OldFuel50 Then
                Fuel50.Value = 88
            Else
                Fuel50.Value = 75
            End If
        ElseIf Fuel50.Value >= 89 And Fuel50.Value <= 99 Then
            If Fuel50.Value > OldFuel50 Then
                Fuel50.Value = 100
            Else
                Fuel50.Value = 88
            End If
        End If
        OldFuel50 = Fuel50.Value
    End Sub
    ''' <summary>
    ''' Same snapping rule as Fuel0, using OldFuel75 as its baseline.
    ''' </summary>
    Private Sub Fuel75_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fuel75.ValueChanged
        ' For 75% fuel used - round 51-74 up to 75, 76-87 up to 88, and 89-99 up to 100, except if the user is coming back down.
        If Fuel75.Value >= 51 And Fuel75.Value <= 74 Then
            If Fuel75.Value > OldFuel75 Then
                Fuel75.Value = 75
            Else
                Fuel75.Value = 50
            End If
        ElseIf Fuel75.Value >= 76 And Fuel75.Value <= 87 Then
            If Fuel75.Value > OldFuel75 Then
                Fuel75.Value = 88
            Else
                Fuel75.Value = 75
            End If
        ElseIf Fuel75.Value >= 89 And Fuel75.Value <= 99 Then
            If Fuel75.Value > OldFuel75 Then
                Fuel75.Value = 100
            Else
                Fuel75.Value = 88
            End If
        End If
        OldFuel75 = Fuel75.Value
    End Sub
    ''' <summary>
    ''' Same snapping rule as Fuel0. Its direction test compares against OldFuelPitlane, which is
    ''' set only at the end of this handler.
    ''' </summary>
    Private Sub FuelPitlanePower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuelPitlanePower.ValueChanged
        ' For pitlane fuel - round 51-74 up to 75, 76-87 up to 88, and 89-99 up to 100, except if the user is coming back down.
        If FuelPitlanePower.Value >= 51 And FuelPitlanePower.Value <= 74 Then
            If FuelPitlanePower.Value > OldFuelPitlane Then
                FuelPitlanePower.Value = 75
            Else
                FuelPitlanePower.Value = 50
            End If
        ElseIf FuelPitlanePower.Value >= 76 And FuelPitlanePower.Value <= 87 Then
            If FuelPitlanePower.Value > OldFuelPitlane Then
                FuelPitlanePower.Value = 88
            Else
                FuelPitlanePower.Value = 75
            End If
        ElseIf FuelPitlanePower.Value >= 89 And FuelPitlanePower.Value <= 99 Then
            If FuelPitlanePower.Value > OldFuelPitlane Then
                FuelPitlanePower.Value = 100
            Else
                FuelPitlanePower.Value = 88
            End If
        End If
        OldFuelPitlane = FuelPitlanePower.Value
    End Sub
    ''' <summary>
    ''' All three fuel toggles share one routine that reads the final checkbox and radio states, so
    ''' the order of events does not matter.
    ''' </summary>
    Private Sub FuelLoadCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuelLoadCheckBox.CheckedChanged
        ' Toggle fuel controls
        EnableFuelControls()
    End Sub
    Private Sub PowerSimulation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerSimulation.CheckedChanged
        ' Toggle fuel controls
        EnableFuelControls()
    End Sub
    Private Sub ThrottleSimulation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThrottleSimulation.CheckedChanged
        ' Toggle fuel controls
        EnableFuelControls()
    End Sub
    ''' <summary>
    ''' In throttle mode only Fuel100 is usable. In power mode only the four load-point spinners are
    ''' usable. Both sets need the fuel-load box ticked. The pitlane spinner matching the model is
    ''' enabled whether or not fuel load is on.
    ''' </summary>
    Private Sub EnableFuelControls()
        ' Enable fuel controls based on state of buttons and checkboxes
        If ThrottleSimulation.Checked Then
            If FuelLoadCheckBox.Checked Then
                Fuel100.Enabled = True
                Fuel75.Enabled = False
                Fuel50.Enabled = False
                Fuel25.Enabled = False
                Fuel0.Enabled = False
            Else
                Fuel75.Enabled = False
                Fuel50.Enabled = False
                Fuel25.Enabled = False
                Fuel0.Enabled = False
                Fuel100.Enabled = False
            End If
            FuelPitlanePower.Enabled = False
            FuelPitlaneThrottle.Enabled = True
        Else ' power simulation
            If FuelLoadCheckBox.Checked Then
                Fuel75.Enabled = True
                Fuel50.Enabled = True
                Fuel25.Enabled = True
                Fuel0.Enabled = True
                Fuel100.Enabled = False
            Else
                Fuel75.Enabled = False
                Fuel50.Enabled = False
                Fuel25.Enabled = False
                Fuel0.Enabled = False
                Fuel100.Enabled = False
            End If
            FuelPitlanePower.Enabled = True
            FuelPitlaneThrottle.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Applies one range to all seven light timing spinners. NumericUpDown itself pulls any current
    ''' Value outside the new range to the nearest bound.
    ''' </summary>
    Private Sub SetLightMinMax(ByVal min As Integer, ByVal max As Integer)
        Amber.Minimum = min
        Amber.Maximum = max
        Red1.Minimum = min
        Red1.Maximum = max
        Red2.Minimum = min
        Red2.Maximum = max
        Red3.Minimum = min
        Red3.Maximum = max
        Red4.Minimum = min
        Red4.Maximum = max
        Red5.Minimum = min
        Red5.Maximum = max
        Green.Minimum = min
        Green.Maximum = max
    End Sub

#End Region

End Class
