' Stand-in for the GMS.Instruments control library, written from the console's callers:
' the row of lamps.
Namespace GMS.Instruments.LED

    ''' <summary>
    ''' NumLeds lamps side by side (stacked from the bottom when Vertical); the first Value of them
    ''' are lit. Each lamp is drawn in the style LEDs gives it, or else the first style created.
    ''' </summary>
    Public Class LED
        Inherits Control
        Implements ISupportInitialize

        Private pValue As Integer

        Public Property NumLeds As Short = 1
        Public Property Orientation As DisplayOrientation
        Public Property Images As ImageCollection
        Public ReadOnly Property Styles As New LEDStyles
        Public ReadOnly Property LEDs As New LEDItems

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Value As Integer
            Get
                Return pValue
            End Get
            Set(ByVal value As Integer)
                pValue = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            For i As Integer = 0 To NumLeds - 1
                Dim name As String = Nothing
                Dim style As LEDStyle = If(LEDs.TryGetValue(i, name), Styles(name), Styles.Values.First())
                Dim cell As RectangleF
                If Orientation = DisplayOrientation.Vertical Then
                    cell = New RectangleF(0, Height - (i + 1) * Height / NumLeds, Width, Height / NumLeds)
                Else
                    cell = New RectangleF(i * Width / NumLeds, 0, Width / NumLeds, Height)
                End If
                cell.Inflate(-Math.Max(1, cell.Width / 10), -Math.Max(1, cell.Height / 10))
                Using b As New SolidBrush(If(i < Value, style.OnColor, style.OffColor))
                    If style.Shape = LEDShapeStyle.Rectangular Then
                        g.FillRectangle(b, cell)
                    Else
                        Dim d As Single = Math.Min(cell.Width, cell.Height)
                        Dim lamp As New RectangleF(cell.X + (cell.Width - d) / 2, cell.Y + (cell.Height - d) / 2, d, d)
                        g.FillEllipse(b, lamp)
                        ' CircleType1 has a grey rim round the lamp.
                        If style.Shape = LEDShapeStyle.CircleType1 Then
                            Using p As New Pen(Color.Gray, d / 12)
                                g.DrawEllipse(p, lamp)
                            End Using
                        End If
                    End If
                End Using
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LEDStyle
        Public Property OnColor As Color
        Public Property OffColor As Color
        Public Property Shape As LEDShapeStyle
    End Class

    ''' <summary>Lamp styles by name.</summary>
    Public Class LEDStyles
        Inherits Dictionary(Of String, LEDStyle)

        ''' <summary>The on and off image names are "[none]" in every caller: lamps are drawn, not pictured.</summary>
        Public Sub Create(ByVal name As String, ByVal onImage As String, ByVal offImage As String, ByVal onColor As Color, ByVal offColor As Color, ByVal shape As LEDShapeStyle)
            Me(name) = New LEDStyle With {.OnColor = onColor, .OffColor = offColor, .Shape = shape}
        End Sub
    End Class

    ''' <summary>The style name of each lamp by its index.</summary>
    Public Class LEDItems
        Inherits Dictionary(Of Integer, String)

        Public Sub UpdateItem(ByVal index As Integer, ByVal styleName As String)
            Me(index) = styleName
        End Sub
    End Class

End Namespace
