' Stand-in for the GMS.Instruments control library, written from the console's callers:
' the built-up angular gauge and the ready-made automobile gauge.
Namespace GMS.Instruments.AGauge

    Public Enum GaugeType
        Automobile
    End Enum

    ''' <summary>
    ''' Draws each scale's rings, ticks and needles, then the captions. Gauge units put 0,0 at the
    ''' centre with Y up; one unit is a quarter of the width or half the height, whichever is less.
    ''' </summary>
    Public Class AGauge
        Inherits Control
        Implements ISupportInitialize

        Public Property Images As ImageCollection
        Public ReadOnly Property Scales As New ItemList(Of AngularScale)
        Public ReadOnly Property Captions As New ItemList(Of Caption)

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim u As Single = Math.Min(Width / 4.0F, Height / 2.0F)
            For Each s As AngularScale In Scales
                Dim c As New PointF(Width / 2.0F + s.Position.X * u, Height / 2.0F - s.Position.Y * u)
                For Each a As Annular In s.Annulars
                    Dim start As Single = s.Angle(a.StartValue) - 90, sweep As Single = s.Angle(a.StopValue) - s.Angle(a.StartValue)
                    Using path As New GraphicsPath, b As New SolidBrush(a.BackColor)
                        path.AddArc(c.X - a.OuterRadius * u, c.Y - a.OuterRadius * u, 2 * a.OuterRadius * u, 2 * a.OuterRadius * u, start, sweep)
                        path.AddArc(c.X - a.InnerRadius * u, c.Y - a.InnerRadius * u, 2 * a.InnerRadius * u, 2 * a.InnerRadius * u, start + sweep, -sweep)
                        path.CloseFigure()
                        g.FillPath(b, path)
                        If Not a.BorderColor.IsEmpty Then
                            Using p As New Pen(a.BorderColor)
                                g.DrawPath(p, path)
                            End Using
                        End If
                    End Using
                Next
                For Each t As AngularTick In s.Ticks
                    Dim stepValue As Double = If(t.AutoTick, t.StopValue / t.AutoCount, t.Delta)
                    Dim labels() As String = t.TextLabel.Split(","c)
                    Using p As New Pen(t.BackColor, t.Width * u), b As New SolidBrush(t.LabelColor)
                        For k As Integer = 0 To CInt(Math.Round(t.StopValue / stepValue))
                            Dim angle As Double = s.Angle(k * stepValue)
                            g.DrawLine(p, Polar(c, t.InnerRadius * u, angle), Polar(c, t.OuterRadius * u, angle))
                            If t.LabelVisible AndAlso k < labels.Length Then g.DrawString(labels(k), t.Font, b, Polar(c, t.LabelRadius * u, angle), Centered)
                        Next
                    End Using
                Next
                For Each n As Needle In s.Needles
                    n.Owner = Me
                    DrawNeedle(g, n.BackColor, c, n.Length * u, n.Width * u, s.Angle(n.Value))
                Next
            Next
            For Each cap As Caption In Captions
                Using b As New SolidBrush(cap.Color)
                    g.DrawString(cap.Text, cap.Font, b, Width / 2.0F + cap.Position.X * u, Height / 2.0F - cap.Position.Y * u, Centered)
                End Using
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Values 0 to MaxValue run clockwise from StartAngle to StopAngle (degrees, 0 at the top).</summary>
    Public Class AngularScale
        Public Property MaxValue As Double
        Public Property StartAngle As Single
        Public Property StopAngle As Single
        Public ReadOnly Property Position As New Position
        Public ReadOnly Property Annulars As New ItemList(Of Annular)
        Public ReadOnly Property Needles As New ItemList(Of Needle)
        Public ReadOnly Property Ticks As New ItemList(Of AngularTick)

        Friend Function Angle(ByVal value As Double) As Double
            Return StartAngle + value / MaxValue * ((StopAngle - StartAngle + 360) Mod 360)
        End Function
    End Class

    ''' <summary>Points at Value in BackColor; a change redraws the gauge that last drew it.</summary>
    Public Class Needle
        Friend Owner As Control
        Private pValue As Double
        Private pBackColor As Color = Color.Black

        Public Property LargeStep As Double
        Public Property SnapIncrement As Double
        Public Property Style As NeedleStyle
        Public Property Width As Single
        Public Property Length As Single

        Public Property Value As Double
            Get
                Return pValue
            End Get
            Set(ByVal value As Double)
                pValue = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return pBackColor
            End Get
            Set(ByVal value As Color)
                pBackColor = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A round dial reading 0 to 9 over 270 degrees, the range the callers scale Value to, with its
    ''' ticks in TickColor, figures in CaptionColor and needle in NeedleColor.
    ''' </summary>
    Public Class AutomobileGauges
        Inherits Control

        Private pValue As Double

        Public Property GaugeType As GaugeType
        Public Property MouseControl As Boolean
        Public Property SmoothingMode As SmoothingMode = SmoothingMode.AntiAlias
        Public Property NeedleColor As Color = Color.Black
        Public Property TickColor As Color = Color.Black
        Public Property CaptionColor As Color = Color.Black

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Value As Double
            Get
                Return pValue
            End Get
            Set(ByVal value As Double)
                pValue = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode
            Dim r As Single = Math.Min(Width, Height) / 2.0F - 2
            If r <= 0 Then Return
            Dim c As New PointF(Width / 2.0F, Height / 2.0F)
            Using p As New Pen(TickColor, Math.Max(1, r / 40)), b As New SolidBrush(CaptionColor), f As New Font(Font.FontFamily, r / 6, GraphicsUnit.Pixel)
                g.DrawArc(p, c.X - r, c.Y - r, 2 * r, 2 * r, 135, 270)
                ' A long tick and a figure at each whole value, a short tick at each half.
                For k As Integer = 0 To 18
                    Dim angle As Double = 225 + k * 15
                    g.DrawLine(p, Polar(c, If(k Mod 2 = 0, 0.85F, 0.92F) * r, angle), Polar(c, r, angle))
                    If k Mod 2 = 0 Then g.DrawString(CStr(k \ 2), f, b, Polar(c, 0.68F * r, angle), Centered)
                Next
            End Using
            DrawNeedle(g, NeedleColor, c, 0.8F * r, r / 10, 225 + Value * 30)
        End Sub
    End Class

End Namespace
