' Keeps dependent option controls consistent as the user changes settings on the options form.
' Picking a light interface enables or disables the seven light controls, moves any out-of-range
' value to a per-light default and then narrows their allowed range to that interface's span. Each
' sound list, when "Custom..." is picked, reuses the one shared OpenFileDialog and adds the chosen
' path to its own items. The pitlane and PLType2 handlers stop PitlaneExitSF and PitlaneAddLap
' from being checked together, with PitlaneExitSF also locked when PLType2 is checked and PLPort
' is not "None". The ATC handler ties AutoTrackCallTime's enabled state to the ATCEnabled
' checkbox.
Partial Public Class OptionsForm
    Inherits System.Windows.Forms.Form

#Region "Commence Lights Interface"
    ''' <summary>
    ''' Each case runs in the same order: set the enabled state, widen the range to 0..100, fix the
    ''' values, then narrow the range. Widening first means the defaults written below already lie
    ''' inside the range in force when they are assigned, whatever range the previous interface left
    ''' behind.
    ''' </summary>
    Private Sub LightInterface_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LightInterface.SelectedIndexChanged
        ' Matching is on the displayed text, so any text not listed here leaves the light controls
        ' exactly as they were.
        Select Case LightInterface.Text
            ' With no interface, every light is disabled and set to zero, and the range is left at
            ' 0..100.
            Case "None"
                Amber.Enabled = False
                Red1.Enabled = False
                Red2.Enabled = False
                Red3.Enabled = False
                Red4.Enabled = False
                Red5.Enabled = False
                Green.Enabled = False

                SetLightMinMax(0, 100)

                Amber.Value = 0
                Red1.Value = 0
                Red2.Value = 0
                Red3.Value = 0
                Red4.Value = 0
                Red5.Value = 0
                Green.Value = 0

            Case "Parallel Port"
                Amber.Enabled = True
                Red1.Enabled = True
                Red2.Enabled = True
                Red3.Enabled = True
                Red4.Enabled = True
                Red5.Enabled = True
                Green.Enabled = True

                SetLightMinMax(0, 100)

                ' Only values outside 2..9 are replaced, so a channel already in range survives
                ' the switch. For example, Amber at 5 stays 5, but Amber at 0 (as left by "None")
                ' becomes 2; the defaults for the seven lights run 2 through 8.
                If Amber.Value < 2 Or Amber.Value > 9 Then Amber.Value = 2
                If Red1.Value < 2 Or Red1.Value > 9 Then Red1.Value = 3
                If Red2.Value < 2 Or Red2.Value > 9 Then Red2.Value = 4
                If Red3.Value < 2 Or Red3.Value > 9 Then Red3.Value = 5
                If Red4.Value < 2 Or Red4.Value > 9 Then Red4.Value = 6
                If Red5.Value < 2 Or Red5.Value > 9 Then Red5.Value = 7
                If Green.Value < 2 Or Green.Value > 9 Then Green.Value = 8

                ' Narrow last, once every value is known to lie inside 2..9.
                SetLightMinMax(2, 9)

            Case "Phidget LED"
                Amber.Enabled = True
                Red1.Enabled = True
                Red2.Enabled = True
                Red3.Enabled = True
                Red4.Enabled = True
                Red5.Enabled = True
                Green.Enabled = True

                SetLightMinMax(0, 100)

                ' Same rule with the range 1..64 and defaults 1 through 7. For example, a light
                ' left at 9 by the parallel port case keeps 9 here.
                If Amber.Value < 1 Or Amber.Value > 64 Then Amber.Value = 1
                If Red1.Value < 1 Or Red1.Value > 64 Then Red1.Value = 2
                If Red2.Value < 1 Or Red2.Value > 64 Then Red2.Value = 3
                If Red3.Value < 1 Or Red3.Value > 64 Then Red3.Value = 4
                If Red4.Value < 1 Or Red4.Value > 64 Then Red4.Value = 5
                If Red5.Value < 1 Or Red5.Value > 64 Then Red5.Value = 6
                If Green.Value < 1 Or Green.Value > 64 Then Green.Value = 7

                ' Narrow to 1..64 now that every value fits.
                SetLightMinMax(1, 64)

            Case "Phidget InterfaceKit"
                Amber.Enabled = True
                Red1.Enabled = True
                Red2.Enabled = True
                Red3.Enabled = True
                Red4.Enabled = True
                Red5.Enabled = True
                Green.Enabled = True

                SetLightMinMax(0, 100)

                ' Range 1..16 with defaults 1 through 7. For example, Red3 at 40 from the "Phidget
                ' LED" case is outside 1..16 and becomes 4, while Red3 at 12 is kept.
                If Amber.Value < 1 Or Amber.Value > 16 Then Amber.Value = 1
                If Red1.Value < 1 Or Red1.Value > 16 Then Red1.Value = 2
                If Red2.Value < 1 Or Red2.Value > 16 Then Red2.Value = 3
                If Red3.Value < 1 Or Red3.Value > 16 Then Red3.Value = 4
                If Red4.Value < 1 Or Red4.Value > 16 Then Red4.Value = 5
                If Red5.Value < 1 Or Red5.Value > 16 Then Red5.Value = 6
                If Green.Value < 1 Or Green.Value > 16 Then Green.Value = 7

                ' Narrow to 1..16 after all values are in range.
                SetLightMinMax(1, 16)

            Case "Velleman K8055"
                Amber.Enabled = True
                Red1.Enabled = True
                Red2.Enabled = True
                Red3.Enabled = True
                Red4.Enabled = True
                Red5.Enabled = True
                Green.Enabled = True

                SetLightMinMax(0, 100)

                ' Range 1..8 with defaults 1 through 7. A light at 9 from the parallel port case
                ' falls outside and is reset, while 2..8 carry over unchanged.
                If Amber.Value < 1 Or Amber.Value > 8 Then Amber.Value = 1
                If Red1.Value < 1 Or Red1.Value > 8 Then Red1.Value = 2
                If Red2.Value < 1 Or Red2.Value > 8 Then Red2.Value = 3
                If Red3.Value < 1 Or Red3.Value > 8 Then Red3.Value = 4
                If Red4.Value < 1 Or Red4.Value > 8 Then Red4.Value = 5
                If Red5.Value < 1 Or Red5.Value > 8 Then Red5.Value = 6
                If Green.Value < 1 Or Green.Value > 8 Then Green.Value = 7

                ' Narrow to 1..8 as the final step, matching the other cases.
                SetLightMinMax(1, 8)

        End Select
    End Sub
#End Region

#Region "Set Sounds"
    ''' <summary>
    ''' Acts only when "Custom..." is the selected text. On OK the chosen path is added to the list
    ''' and shown as the text. Because the text is then no longer "Custom...", any further run of
    ''' this handler falls through. On Cancel the box keeps showing "Custom...".
    ''' </summary>
    Private Sub SoundFantastic_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoundFantastic.SelectedValueChanged

        If SoundFantastic.Text = "Custom..." Then

            'Find file name
            OpenFileDialog.Title = "Locate sound"
            ' The dialog is shared by every sound handler, so all of its settings are reset here
            ' rather than inherited from the last use.
            OpenFileDialog.FileName = ""
            OpenFileDialog.Filter = "All Files (*.*)|*.*"
            OpenFileDialog.Multiselect = False

            'Display dialog and fill out sound value if user completed successfully
            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim newsound As String = OpenFileDialog.FileName
                ' The path is added each time without a lookup, so picking the same file twice
                ' leaves two equal entries in the list.
                SoundFantastic.Items.Add(newsound)
                SoundFantastic.Text = newsound
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same flow as the SoundFantastic handler, but it updates the lap sound list.
    ''' </summary>
    Private Sub SoundLap_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoundLap.SelectedValueChanged

        If SoundLap.Text = "Custom..." Then

            'Find file name
            OpenFileDialog.Title = "Locate sound"
            OpenFileDialog.FileName = ""
            OpenFileDialog.Filter = "All Files (*.*)|*.*"
            OpenFileDialog.Multiselect = False

            'Display dialog and fill out sound value if user completed successfully
            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim newsound As String = OpenFileDialog.FileName
                ' Adds the chosen file to this list only; the other sound lists do not gain the
                ' entry.
                SoundLap.Items.Add(newsound)
                SoundLap.Text = newsound
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same "Custom..." flow, applied to the leading sound list.
    ''' </summary>
    Private Sub SoundLeading_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoundLeading.SelectedValueChanged

        If SoundLeading.Text = "Custom..." Then

            'Find file name
            OpenFileDialog.Title = "Locate sound"
            OpenFileDialog.FileName = ""
            OpenFileDialog.Filter = "All Files (*.*)|*.*"
            OpenFileDialog.Multiselect = False

            'Display dialog and fill out sound value if user completed successfully
            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim newsound As String = OpenFileDialog.FileName
                SoundLeading.Items.Add(newsound)
                SoundLeading.Text = newsound
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same "Custom..." flow, applied to the SoundPitGo list.
    ''' </summary>
    Private Sub SoundPitGo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoundPitGo.SelectedValueChanged

        If SoundPitGo.Text = "Custom..." Then

            'Find file name
            OpenFileDialog.Title = "Locate sound"
            OpenFileDialog.FileName = ""
            OpenFileDialog.Filter = "All Files (*.*)|*.*"
            OpenFileDialog.Multiselect = False

            'Display dialog and fill out sound value if user completed successfully
            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim newsound As String = OpenFileDialog.FileName
                SoundPitGo.Items.Add(newsound)
                SoundPitGo.Text = newsound
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same "Custom..." flow, applied to the SoundPitlane list.
    ''' </summary>
    Private Sub SoundPitlane_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoundPitlane.SelectedValueChanged

        If SoundPitlane.Text = "Custom..." Then

            'Find file name
            OpenFileDialog.Title = "Locate sound"
            OpenFileDialog.FileName = ""
            OpenFileDialog.Filter = "All Files (*.*)|*.*"
            OpenFileDialog.Multiselect = False

            'Display dialog and fill out sound value if user completed successfully
            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim newsound As String = OpenFileDialog.FileName
                SoundPitlane.Items.Add(newsound)
                SoundPitlane.Text = newsound
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same "Custom..." flow, applied to the SoundPitStop list.
    ''' </summary>
    Private Sub SoundPitStop_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoundPitStop.SelectedValueChanged

        If SoundPitStop.Text = "Custom..." Then

            'Find file name
            OpenFileDialog.Title = "Locate sound"
            OpenFileDialog.FileName = ""
            OpenFileDialog.Filter = "All Files (*.*)|*.*"
            OpenFileDialog.Multiselect = False

            'Display dialog and fill out sound value if user completed successfully
            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim newsound As String = OpenFileDialog.FileName
                SoundPitStop.Items.Add(newsound)
                SoundPitStop.Text = newsound
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same "Custom..." flow, applied to the SoundQlyFinish list.
    ''' </summary>
    Private Sub SoundQlyFinish_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoundQlyFinish.SelectedValueChanged
        If SoundQlyFinish.Text = "Custom..." Then

            'Find file name
            OpenFileDialog.Title = "Locate sound"
            OpenFileDialog.FileName = ""
            OpenFileDialog.Filter = "All Files (*.*)|*.*"
            OpenFileDialog.Multiselect = False

            'Display dialog and fill out sound value if user completed successfully
            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim newsound As String = OpenFileDialog.FileName
                SoundQlyFinish.Items.Add(newsound)
                SoundQlyFinish.Text = newsound
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same "Custom..." flow, applied to the SoundRaceExit list.
    ''' </summary>
    Private Sub SoundRaceExit_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoundRaceExit.SelectedValueChanged
        If SoundRaceExit.Text = "Custom..." Then

            'Find file name
            OpenFileDialog.Title = "Locate sound"
            OpenFileDialog.FileName = ""
            OpenFileDialog.Filter = "All Files (*.*)|*.*"
            OpenFileDialog.Multiselect = False

            'Display dialog and fill out sound value if user completed successfully
            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim newsound As String = OpenFileDialog.FileName
                SoundRaceExit.Items.Add(newsound)
                SoundRaceExit.Text = newsound
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same "Custom..." flow, applied to the SoundWinner list.
    ''' </summary>
    Private Sub SoundWinner_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoundWinner.SelectedValueChanged
        If SoundWinner.Text = "Custom..." Then

            'Find file name
            OpenFileDialog.Title = "Locate sound"
            OpenFileDialog.FileName = ""
            OpenFileDialog.Filter = "All Files (*.*)|*.*"
            OpenFileDialog.Multiselect = False

            'Display dialog and fill out sound value if user completed successfully
            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim newsound As String = OpenFileDialog.FileName
                SoundWinner.Items.Add(newsound)
                SoundWinner.Text = newsound
            End If

        End If
    End Sub
#End Region

#Region "Pitlane Events"
    ''' <summary>
    ''' Checking PitlaneExitSF clears and locks PitlaneAddLap, so the two options are never both
    ''' checked. Clearing PitlaneAddLap raises its own CheckedChanged handler, which then recomputes
    ''' PitlaneExitSF.Enabled before PitlaneAddLap is disabled here. Unchecking PitlaneExitSF simply
    ''' unlocks PitlaneAddLap.
    ''' </summary>
    Private Sub PitlaneExitSF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PitlaneExitSF.CheckedChanged
        If PitlaneExitSF.Checked = True Then
            PitlaneAddLap.Checked = False
            PitlaneAddLap.Enabled = False
        Else
            PitlaneAddLap.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This is the mirror of the PitlaneExitSF handler. Checking PitlaneAddLap clears and locks
    ''' PitlaneExitSF.
    ''' </summary>
    Private Sub PitlaneAddLap_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PitlaneAddLap.CheckedChanged
        If PitlaneAddLap.Checked = True Then
            PitlaneExitSF.Checked = False
            PitlaneExitSF.Enabled = False
        Else
            ' On uncheck, PitlaneExitSF is re-enabled only if PLType2 is not checked together with
            ' a PLPort other than "None". For example, with PLType2 checked and PLPort "None", the
            ' expression is Not (True And False), so it comes out True and PitlaneExitSF is
            ' enabled.
            PitlaneExitSF.Enabled = Not (PLType2.Checked And Not PLPort.Text = "None")
        End If
    End Sub
#End Region

#Region "Phidget Events"
    Private Sub PLType2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PLType2.CheckedChanged
        ' PLType2 rules out PitlaneExitSF only while a port is chosen. With PLPort at "None",
        ' checking PLType2 leaves PitlaneExitSF enabled. This check reads PLPort when PLType2
        ' changes; a later change to PLPort alone does not run it.
        If PLType2.Checked = True And Not PLPort.Text = "None" Then
            PitlaneExitSF.Checked = False
            PitlaneExitSF.Enabled = False
        Else
            PitlaneExitSF.Enabled = True
        End If
    End Sub
#End Region

#Region "ATC Mar 12 09"
    Private Sub ATCEnabled_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ATCEnabled.CheckedChanged
        ' AutoTrackCallTime is usable exactly while ATCEnabled is checked, and its value is left
        ' as it is when it is disabled.
        AutoTrackCallTime.Enabled = ATCEnabled.Checked
    End Sub
#End Region


End Class
