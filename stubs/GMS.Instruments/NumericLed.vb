' Stand-in for the GMS.Instruments control library, written from the console's callers:
' the seven-segment display and the countdown clock built on it.
Namespace GMS.Instruments.NumericLed

    ''' <summary>
    ''' Shows Text in seven-segment cells, Digits wide (wider if the text needs more), right-aligned.
    ''' Lit segments are OnColor, unlit ones OffColor, over BackColor and BackPicture.
    ''' </summary>
    Public Class NumericLed
        Inherits Control

        ' Lit segments of 0 to 9, segments a to g clockwise from the top with g in the middle.
        Private Shared ReadOnly Patterns() As String = {"abcdef", "bc", "abdeg", "abcdg", "bcfg", "acdfg", "acdefg", "abc", "abcdefg", "abcdfg"}
        Private pOnColor As Color = Color.Black
        Private pOffColor As Color = Color.WhiteSmoke
        Private pBackPicture As Image

        Public Property Digits As Integer = 5
        Public Property DisplayMode As NumericLedDisplayMode
        Public Property SegmentWidth As Integer = 3
        Public Property SegmentSeparation As Integer = 1
        Public Property Spacing As Integer = 5

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property OnColor As Color
            Get
                Return pOnColor
            End Get
            Set(ByVal value As Color)
                pOnColor = value
                Invalidate()
            End Set
        End Property

        Public Property OffColor As Color
            Get
                Return pOffColor
            End Get
            Set(ByVal value As Color)
                pOffColor = value
                Invalidate()
            End Set
        End Property

        Public Property BackPicture As Image
            Get
                Return pBackPicture
            End Get
            Set(ByVal value As Image)
                pBackPicture = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            If BackPicture IsNot Nothing Then g.DrawImage(BackPicture, ClientRectangle)
            Dim cells As String = Text.Replace(":", "").Replace(".", "")
            Dim n As Integer = Math.Max(Digits, cells.Length)
            Dim seps As Integer = Text.Length - cells.Length
            Dim t As Single = Math.Max(SegmentWidth, 1)
            Dim cw As Single = (Width - Spacing * (n + 1) - seps * (t * 2 + Spacing)) / n
            Dim ch As Single = Height - Spacing * 2
            Dim x As Single = Spacing
            Using onBrush As New SolidBrush(OnColor), offBrush As New SolidBrush(OffColor)
                For Each c As Char In Space(n - cells.Length) & Text
                    If c = ":"c OrElse c = "."c Then
                        ' A separator takes a narrow slot: two dots for ":", one at the foot for ".".
                        If c = ":"c Then
                            g.FillRectangle(onBrush, x + t / 2, Spacing + ch / 3 - t / 2, t, t)
                            g.FillRectangle(onBrush, x + t / 2, Spacing + ch * 2 / 3 - t / 2, t, t)
                        Else
                            g.FillRectangle(onBrush, x + t / 2, Spacing + ch - t, t, t)
                        End If
                        x += t * 2 + Spacing
                    Else
                        DrawDigit(g, c, x, Spacing, cw, ch, t, onBrush, offBrush)
                        x += cw + Spacing
                    End If
                Next
            End Using
        End Sub

        Private Sub DrawDigit(ByVal g As Graphics, ByVal c As Char, ByVal x As Single, ByVal y As Single, ByVal cw As Single, ByVal ch As Single, ByVal t As Single, ByVal onBrush As Brush, ByVal offBrush As Brush)
            Dim lit As String = ""
            If Char.IsDigit(c) Then lit = Patterns(AscW(c) - 48) Else If c = "-"c Then lit = "g"
            Dim l As Single = x + t / 2, r As Single = x + cw - t / 2
            Dim top As Single = y + t / 2, mid As Single = y + ch / 2, bottom As Single = y + ch - t / 2
            ' Ends of segments a to g.
            Dim ends(,) As Single = {{l, top, r, top}, {r, top, r, mid}, {r, mid, r, bottom}, {l, bottom, r, bottom},
                                     {l, mid, l, bottom}, {l, top, l, mid}, {l, mid, r, mid}}
            For k As Integer = 0 To 6
                Segment(g, If(lit.Contains("abcdefg"(k)), onBrush, offBrush), ends(k, 0), ends(k, 1), ends(k, 2), ends(k, 3), t)
            Next
        End Sub

        ''' <summary>A segment t thick with pointed ends, kept SegmentSeparation clear of its neighbours.</summary>
        Private Sub Segment(ByVal g As Graphics, ByVal b As Brush, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal t As Single)
            Dim len As Single = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2)
            If len <= 0 Then Return
            Dim dx As Single = (x2 - x1) / len, dy As Single = (y2 - y1) / len
            x1 += dx * SegmentSeparation : y1 += dy * SegmentSeparation
            x2 -= dx * SegmentSeparation : y2 -= dy * SegmentSeparation
            Dim h As Single = t / 2
            g.FillPolygon(b, {New PointF(x1, y1), New PointF(x1 + (dx - dy) * h, y1 + (dy + dx) * h),
                              New PointF(x2 - (dx + dy) * h, y2 - (dy - dx) * h), New PointF(x2, y2),
                              New PointF(x2 - (dx - dy) * h, y2 - (dy + dx) * h), New PointF(x1 + (dx + dy) * h, y1 + (dy - dx) * h)})
        End Sub
    End Class

    ''' <summary>
    ''' Shows Time as minutes:seconds and, while Enabled, counts it down once a second. On reaching
    ''' zero it stops and raises Alarm. Enabled runs the clock only; the control still takes clicks.
    ''' BackGroundImage is the control's own background image.
    ''' </summary>
    Public Class LEDCountdownClock
        Inherits NumericLed

        Private WithEvents Countdown As New System.Windows.Forms.Timer With {.Interval = 1000}
        Private pTime As TimeSpan

        Public Event Alarm As EventHandler
        Public Property BorderType As BevelTypeEnum

        Public Sub New()
            Digits = 4
            Time = TimeSpan.Zero
        End Sub

        Public Property Time As TimeSpan
            Get
                Return pTime
            End Get
            Set(ByVal value As TimeSpan)
                pTime = value
                Text = Math.Floor(value.TotalMinutes) & ":" & value.Seconds.ToString("00")
            End Set
        End Property

        Public Shadows Property Enabled As Boolean
            Get
                Return Countdown.Enabled
            End Get
            Set(ByVal value As Boolean)
                Countdown.Enabled = value
            End Set
        End Property

        Private Sub Countdown_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Countdown.Tick
            If Time > TimeSpan.FromSeconds(1) Then
                Time = Time.Subtract(TimeSpan.FromSeconds(1))
            Else
                Time = TimeSpan.Zero
                Countdown.Enabled = False
                RaiseEvent Alarm(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Countdown.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
