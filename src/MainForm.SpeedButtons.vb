Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' Buttons 1 to 6 act on Cars(1) to Cars(6) by the number in their name, one step up or down
    ''' per click.
    ''' </summary>
    Private Sub SpeedUp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedUp1.Click
        ' The argument is a signed step, +1 in each up handler and -1 in its down partner. Cars is
        ' the shared collection that JoinParts fills in Main before Application.Run starts this
        ' form, so it already exists when any of these buttons can be clicked.
        Cars(1).AdjustPaceCarSpeed(1)
    End Sub

    Private Sub SpeedDown1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedDown1.Click
        Cars(1).AdjustPaceCarSpeed(-1)
    End Sub

    Private Sub SpeedUp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedUp2.Click
        Cars(2).AdjustPaceCarSpeed(1)
    End Sub

    Private Sub SpeedDown2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedDown2.Click
        Cars(2).AdjustPaceCarSpeed(-1)
    End Sub

    Private Sub SpeedUp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedUp3.Click
        Cars(3).AdjustPaceCarSpeed(1)
    End Sub

    Private Sub SpeedDown3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedDown3.Click
        Cars(3).AdjustPaceCarSpeed(-1)
    End Sub

    Private Sub SpeedUp4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedUp4.Click
        Cars(4).AdjustPaceCarSpeed(1)
    End Sub

    Private Sub SpeedDown4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedDown4.Click
        Cars(4).AdjustPaceCarSpeed(-1)
    End Sub

    Private Sub SpeedUp5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedUp5.Click
        Cars(5).AdjustPaceCarSpeed(1)
    End Sub

    Private Sub SpeedDown5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedDown5.Click
        Cars(5).AdjustPaceCarSpeed(-1)
    End Sub

    ''' <summary>
    ''' JoinParts creates six cars, with IDs 1 to 6, so this sixth pair of buttons is the last.
    ''' </summary>
    Private Sub SpeedUp6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedUp6.Click
        Cars(6).AdjustPaceCarSpeed(1)
    End Sub

    Private Sub SpeedDown6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedDown6.Click
        Cars(6).AdjustPaceCarSpeed(-1)
    End Sub

    Private Sub HistoryMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistoryMenuItem.Click
        ' Show is used here, while Main opens LicenseForm with ShowDialog, so the history view is
        ' not opened as a modal dialog over this form.
        ResultHistory.Show()
    End Sub

    Private Sub UpdateMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateMenuItem.Click
        ' The call runs inside the click handler on the form's thread, so this handler returns
        ' only after UpdateApplication returns.
        ApplicationUpdates.UpdateApplication()
    End Sub

End Class
