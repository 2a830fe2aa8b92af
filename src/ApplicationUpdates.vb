' Checks for and installs ClickOnce updates through events. UpdateApplication starts an
' asynchronous check on the current deployment. The check handler reports errors, asks the user
' unless the update is mandatory, and calls BeginUpdate to start the download. Progress events
' drive the UpdateStatus form, and the completion handler hides it, reports cancellation or
' failure, and offers a restart. The handlers fire only once the WithEvents field ADUpdateAsync
' holds the deployment.
Imports System.ComponentModel
Imports System.Deployment.Application
Imports System.Math

Module ApplicationUpdates
    'Uses ClickOnce for updates
    Private WithEvents ADUpdateAsync As ApplicationDeployment
    Dim sizeOfUpdate As Long = 0


    Sub UpdateApplication()
        ' CurrentDeployment throws when the app is not network-deployed, so that case gets a plain
        ' message instead.
        If (ApplicationDeployment.IsNetworkDeployed) Then
            ' Assigning the WithEvents field connects the Handles clauses below before the check
            ' begins.
            ADUpdateAsync = ApplicationDeployment.CurrentDeployment
            ADUpdateAsync.CheckForUpdateAsync()
        Else
            MsgBox("No update is available.")
        End If
    End Sub

    Sub ADUpdateAsync_CheckForUpdateCompleted(ByVal sender As Object, _
        ByVal e As CheckForUpdateCompletedEventArgs) _
        Handles ADUpdateAsync.CheckForUpdateCompleted

        If (e.Error IsNot Nothing) Then
            MessageBox.Show("ERROR: Could not retrieve new version of the application. Reason: " & ControlChars.Lf & _
                e.Error.Message & ControlChars.Lf & "Please report this error to the system administrator.")
            Exit Sub
        End If

        If (e.Cancelled) Then
            MessageBox.Show("The update was cancelled.")
        End If

        ' Ask the user if they would like to update the application now.
        If (e.UpdateAvailable) Then
            sizeOfUpdate = e.UpdateSizeBytes
            ' For an optional update, choosing Cancel keeps the current version running.
            If (Not (e.IsUpdateRequired)) Then
                Dim dr As DialogResult = MessageBox.Show("An update is available. Would you like to update the application now?", "Update Available", MessageBoxButtons.OKCancel)
                If (DialogResult.OK = dr) Then
                    BeginUpdate()
                End If
            Else
                ' Display a message that the update is mandatory.
                MessageBox.Show("A mandatory update is available for your application. We will install the update now, after which we will restart your application.")

                BeginUpdate()
            End If

        Else
            MsgBox("You are running the latest version.")
        End If
    End Sub

    Private Sub BeginUpdate()
        ADUpdateAsync = ApplicationDeployment.CurrentDeployment
        ADUpdateAsync.UpdateAsync()
    End Sub

    Sub ADUpdateAsync_UpdateProgressChanged(ByVal sender As Object, _
        ByVal e As DeploymentProgressChangedEventArgs) _
        Handles ADUpdateAsync.UpdateProgressChanged

        ' For 1,536,000 of 3,072,000 bytes the label reads "1500K of 3000K downloaded"; Math.Round
        ' rounds halves to even, so 2,560 bytes shows as 2K.
        UpdateStatus.DownloadStatus.Text = Round(e.BytesCompleted / 1024) & "K of " & _
            Round(e.BytesTotal / 1024) & "K downloaded"
        UpdateStatus.ProgressBar.Value = e.ProgressPercentage
        ' The form appears on the first progress event and stays up until the completion handler
        ' hides it.
        If Not UpdateStatus.Visible Then UpdateStatus.Show()
    End Sub

    ' Do not re-launch the application programmatically, as this technique is obsolete.
    ' As per the following article, this functionality is done automatically for you, now: 
    ' http://msdn.microsoft.com/en-us/library/ms246946.aspx
    Sub ADUpdateAsync_UpdateCompleted(ByVal sender As Object, _
        ByVal e As AsyncCompletedEventArgs) _
        Handles ADUpdateAsync.UpdateCompleted

        ' Displays a confirming dialog and restarts the application.
        ' If user declines, the app will pick up the new version upon next launch.

        If UpdateStatus.Visible = True Then
            ' Hiding it first keeps the progress form from lingering behind any of the result
            ' messages below.
            UpdateStatus.Hide()
        End If

        ' Cancellation is tested before Error, so a cancelled update shows only the cancellation
        ' message.
        If (e.Cancelled = True) Then
            MessageBox.Show("The update of the application's latest version was cancelled.")
            Exit Sub
        End If

        If (e.Error IsNot Nothing) Then
            MessageBox.Show("ERROR: Could not install the latest version of the application. Reason: " & ControlChars.Lf & _
                e.Error.Message & ControlChars.Lf & "Please report this error to the system administrator.")
            Exit Sub
        End If

        Dim dr As DialogResult = MessageBox.Show("The application has been updated. Restart? (If you do not restart now, the new version will not take effect until after you quit and launch the application again.)", "Restart Application", MessageBoxButtons.OKCancel)

        If (dr = DialogResult.OK) Then

            Application.Restart()
        End If

    End Sub


End Module
