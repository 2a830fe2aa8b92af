''' <summary>
''' Shows six throttle gauges side by side, each with a small Brake and LChange control beneath it,
''' and keeps them sized and coloured to match the main form. ReDraw does all of the layout and
''' colouring, and the Resize and VisibleChanged handlers call it, so a change of size or a return
''' from hiding re-lays the controls out. When the user closes the form, it is only hidden and the
''' main form's ThrottlesMenuItem is unticked, so the controls keep their state between showings.
''' Colours come from MainForm.BackColor and MainModule.MySettings.BlackBackground, and they are
''' applied only when this form's background differs from the main form's.
''' </summary>
Public Class Throttles
    ''' <summary>
    ''' A user's close is cancelled so the same instance is only hidden and can be shown again with
    ''' its state intact; the menu tick is cleared so it matches. Application exit and shutdown close
    ''' it.
    ''' </summary>
    Private Sub Throttles_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        Me.Hide()
        e.Cancel = True
        My.Forms.MainForm.ThrottlesMenuItem.Checked = False
    End Sub

    Public Sub ReDraw()
        Dim w, h, g As Integer
        Dim m As Integer = 15
        Dim yoff As Integer

        ' Layout is skipped while the form is hidden. The VisibleChanged handler calls ReDraw
        ' again once the form is shown, so sizes catch up then.
        If Not Me.Visible Then Return

        ' Six equal squares share the width with seven gaps of m. VB's / gives a Double, which is
        ' rounded to even on assignment to Integer. For a 700 by 300 client area, w = (700 - 105)
        ' / 6 = 99.17, which rounds to 99, and h = 270.
        w = (Me.ClientRectangle.Width - m * 7) / 6
        h = Me.ClientRectangle.Height - m * 2
        ' Taking the smaller side keeps each square from overflowing when the form is short and
        ' wide, so here the side is 99.
        w = Math.Min(w, h)
        h = w
        ' The gap is recomputed from the final w, so leftover width is spread evenly: g = (700 -
        ' 594) / 7 = 15.14, which rounds to 15. The square is centred vertically: yoff = (300 -
        ' 99) / 2 = 100.5, which rounds to 100.
        g = (Me.ClientRectangle.Width - w * 6) / 7
        yoff = (Me.ClientRectangle.Height - w) / 2

        ' Each gauge takes the top 90 percent of its square (89 of 99). The Brake and LChange
        ' squares are 10 percent each (9.9 rounds to 10) and sit just under the gauge: the brake
        ' 30 percent in from the gauge's left edge, and LChange 40 percent back from its right
        ' edge. Each later gauge is placed from the previous gauge's Right, so this top-to-bottom
        ' order must be kept.
        Throttle1.Top = yoff
        Throttle1.Height = h * 0.9
        Throttle1.Left = g
        Throttle1.Width = w
        Brake1.Top = Throttle1.Bottom
        Brake1.Left = Throttle1.Left + 0.3 * w
        Brake1.Width = h * 0.1
        Brake1.Height = h * 0.1
        LChange1.Top = Throttle1.Bottom
        LChange1.Left = Throttle1.Right - 0.4 * w
        LChange1.Width = h * 0.1
        LChange1.Height = h * 0.1

        Throttle2.Top = yoff
        Throttle2.Height = h * 0.9
        Throttle2.Left = Throttle1.Right + g
        Throttle2.Width = w
        Brake2.Top = Throttle2.Bottom
        Brake2.Left = Throttle2.Left + 0.3 * w
        Brake2.Width = h * 0.1
        Brake2.Height = h * 0.1
        LChange2.Top = Throttle2.Bottom
        LChange2.Left = Throttle2.Right - 0.4 * w
        LChange2.Width = h * 0.1
        LChange2.Height = h * 0.1

        Throttle3.Top = yoff
        Throttle3.Height = h * 0.9
        Throttle3.Left = Throttle2.Right + g
        Throttle3.Width = w
        Brake3.Top = Throttle3.Bottom
        Brake3.Left = Throttle3.Left + 0.3 * w
        Brake3.Width = h * 0.1
        Brake3.Height = h * 0.1
        LChange3.Top = Throttle3.Bottom
        LChange3.Left = Throttle3.Right - 0.4 * w
        LChange3.Width = h * 0.1
        LChange3.Height = h * 0.1

        Throttle4.Top = yoff
        Throttle4.Height = h * 0.9
        Throttle4.Left = Throttle3.Right + g
        Throttle4.Width = w
        Brake4.Top = Throttle4.Bottom
        Brake4.Left = Throttle4.Left + 0.3 * w
        Brake4.Width = h * 0.1
        Brake4.Height = h * 0.1
        LChange4.Top = Throttle4.Bottom
        LChange4.Left = Throttle4.Right - 0.4 * w
        LChange4.Width = h * 0.1
        LChange4.Height = h * 0.1

        Throttle5.Top = yoff
        Throttle5.Height = h * 0.9
        Throttle5.Left = Throttle4.Right + g
        Throttle5.Width = w
        Brake5.Top = Throttle5.Bottom
        Brake5.Left = Throttle5.Left + 0.3 * w
        Brake5.Width = h * 0.1
        Brake5.Height = h * 0.1
        LChange5.Top = Throttle5.Bottom
        LChange5.Left = Throttle5.Right - 0.4 * w
        LChange5.Width = h * 0.1
        LChange5.Height = h * 0.1

        Throttle6.Top = yoff
        Throttle6.Height = h * 0.9
        Throttle6.Left = Throttle5.Right + g
        Throttle6.Width = w
        Brake6.Top = Throttle6.Bottom
        Brake6.Left = Throttle6.Left + 0.3 * w
        Brake6.Width = h * 0.1
        Brake6.Height = h * 0.1
        LChange6.Top = Throttle6.Bottom
        LChange6.Left = Throttle6.Right - 0.4 * w
        LChange6.Width = h * 0.1
        LChange6.Height = h * 0.1

        ' Colouring runs only when the background differs from the main form's. A change to
        ' BlackBackground alone is therefore not applied until MainForm.BackColor also changes.
        If Me.BackColor <> My.Forms.MainForm.BackColor Then
            Me.BackColor = My.Forms.MainForm.BackColor

            Throttle1.BackColor = My.Forms.MainForm.BackColor
            Throttle2.BackColor = My.Forms.MainForm.BackColor
            Throttle3.BackColor = My.Forms.MainForm.BackColor
            Throttle4.BackColor = My.Forms.MainForm.BackColor
            Throttle5.BackColor = My.Forms.MainForm.BackColor
            Throttle6.BackColor = My.Forms.MainForm.BackColor

            Brake1.BackColor = My.Forms.MainForm.BackColor
            Brake2.BackColor = My.Forms.MainForm.BackColor
            Brake3.BackColor = My.Forms.MainForm.BackColor
            Brake4.BackColor = My.Forms.MainForm.BackColor
            Brake5.BackColor = My.Forms.MainForm.BackColor
            Brake6.BackColor = My.Forms.MainForm.BackColor

            LChange1.BackColor = My.Forms.MainForm.BackColor
            LChange2.BackColor = My.Forms.MainForm.BackColor
            LChange3.BackColor = My.Forms.MainForm.BackColor
            LChange4.BackColor = My.Forms.MainForm.BackColor
            LChange5.BackColor = My.Forms.MainForm.BackColor
            LChange6.BackColor = My.Forms.MainForm.BackColor

            ' Needle, tick and caption colours follow the BlackBackground setting, white or black,
            ' so they contrast with the background just copied.
            If MainModule.MySettings.BlackBackground Then
                Throttle1.NeedleColor = Color.White
                Throttle2.NeedleColor = Color.White
                Throttle3.NeedleColor = Color.White
                Throttle4.NeedleColor = Color.White
                Throttle5.NeedleColor = Color.White
                Throttle6.NeedleColor = Color.White
                Throttle1.TickColor = Color.White
                Throttle2.TickColor = Color.White
                Throttle3.TickColor = Color.White
                Throttle4.TickColor = Color.White
                Throttle5.TickColor = Color.White
                Throttle6.TickColor = Color.White
                Throttle1.CaptionColor = Color.White
                Throttle2.CaptionColor = Color.White
                Throttle3.CaptionColor = Color.White
                Throttle4.CaptionColor = Color.White
                Throttle5.CaptionColor = Color.White
                Throttle6.CaptionColor = Color.White
            Else
                Throttle1.NeedleColor = Color.Black
                Throttle2.NeedleColor = Color.Black
                Throttle3.NeedleColor = Color.Black
                Throttle4.NeedleColor = Color.Black
                Throttle5.NeedleColor = Color.Black
                Throttle6.NeedleColor = Color.Black
                Throttle1.TickColor = Color.Black
                Throttle2.TickColor = Color.Black
                Throttle3.TickColor = Color.Black
                Throttle4.TickColor = Color.Black
                Throttle5.TickColor = Color.Black
                Throttle6.TickColor = Color.Black
                Throttle1.CaptionColor = Color.Black
                Throttle2.CaptionColor = Color.Black
                Throttle3.CaptionColor = Color.Black
                Throttle4.CaptionColor = Color.Black
                Throttle5.CaptionColor = Color.Black
                Throttle6.CaptionColor = Color.Black
            End If
        End If
    End Sub

    Private Sub Throttles_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize, including maximising, re-runs the full layout.
        ReDraw()
    End Sub

    Private Sub Throttles_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' This fires on both hide and show. ReDraw returns at once when hidden, so only showing
        ' the form lays it out.
        ReDraw()
    End Sub
End Class
