''' <summary>
''' Clicking HideBtn only hides this object rather than closing it, so the same instance can be
''' shown again.
''' </summary>
Public Class UpdateStatus

    Private Sub HideBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideBtn.Click
        Me.Hide()
    End Sub

End Class
