' Stand-in for the GMS.Instruments control library, written from the console's callers:
' the shared enums, gauge parts and the image collection the designers load from .resx.
Namespace GMS.Instruments.Common

    Public Enum LEDShapeStyle
        Circle
        CircleType1
        Rectangular
    End Enum

    Public Enum DisplayOrientation
        UpSide
        Vertical
    End Enum

    ''' <summary>Time mode shows ":" and "." as separators between the digit cells.</summary>
    Public Enum NumericLedDisplayMode
        Time
    End Enum

    Public Enum NeedleStyle
        Style1
    End Enum

    Public Enum LabelAlignment
        Center
    End Enum

    Public Enum LabelType
        Text
    End Enum

    Public Enum BevelTypeEnum
        [Nothing]
    End Enum

    ''' <summary>A point in gauge units: the centre of the control is 0,0 and Y points up.</summary>
    Public Class Position
        Public Property X As Single
        Public Property Y As Single
    End Class

    ''' <summary>The designers add each part twice; the list keeps it once.</summary>
    Public Class ItemList(Of T)
        Inherits Collections.ObjectModel.Collection(Of T)
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            If Not Contains(item) Then MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class Caption
        Public Property Text As String = ""
        Public Property Font As Font = Control.DefaultFont
        Public Property Color As Color = Color.Black
        Public Property MultilineSpacing As Single
        Public ReadOnly Property Position As New Position
    End Class

    ''' <summary>A coloured ring between two radii, from StartValue to StopValue of its scale.</summary>
    Public Class Annular
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property InnerRadius As Single
        Public Property OuterRadius As Single
        Public Property StartValue As Double
        Public Property StopValue As Double
    End Class

    ''' <summary>
    ''' Tick marks from 0 to StopValue: AutoCount equal steps when AutoTick is set, else every Delta.
    ''' Labels are taken in turn from the comma-separated TextLabel.
    ''' </summary>
    Public Class AngularTick
        Public Property AutoCount As Integer
        Public Property AutoTick As Boolean
        Public Property Delta As Single
        Public Property Font As Font = Control.DefaultFont
        Public Property LabelAlign As LabelAlignment
        Public Property LabelColor As Color = Color.Black
        Public Property LabelType As LabelType
        Public Property LabelVisible As Boolean = True
        Public Property LabelRadius As Single
        Public Property TextLabel As String = ""
        Public Property InnerRadius As Single
        Public Property OuterRadius As Single
        Public Property Width As Single
        Public Property StopValue As Double
        Public Property BackColor As Color = Color.Black
    End Class

    ''' <summary>The XML text a designer's .resx holds for an image collection.</summary>
    <TypeConverter(GetType(XMLDataTypeConverter))>
    Public Class XMLDataType
        Public ReadOnly Property Xml As String
        Public Sub New(ByVal xml As String)
            Me.Xml = xml
        End Sub
    End Class

    Public Class XMLDataTypeConverter
        Inherits TypeConverter
        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
            Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function
        Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object) As Object
            If TypeOf value Is String Then Return New XMLDataType(value)
            Return MyBase.ConvertFrom(context, culture, value)
        End Function
    End Class

    Public Class ImageCollection
        Inherits Component
        Public Property DataStream As XMLDataType
    End Class

    ''' <summary>Drawing shared by the dials. Angles are in degrees, 0 at the top, clockwise.</summary>
    Friend Module Dial
        Friend ReadOnly Centered As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}

        Friend Function Polar(ByVal c As PointF, ByVal r As Single, ByVal angle As Double) As PointF
            Dim a As Double = angle * Math.PI / 180
            Return New PointF(c.X + r * Math.Sin(a), c.Y - r * Math.Cos(a))
        End Function

        ''' <summary>A needle from the centre, width wide at the hub and tapering to its tip.</summary>
        Friend Sub DrawNeedle(ByVal g As Graphics, ByVal colour As Color, ByVal c As PointF, ByVal length As Single, ByVal width As Single, ByVal angle As Double)
            Using b As New SolidBrush(colour)
                g.FillPolygon(b, {Polar(c, width / 2, angle - 90), Polar(c, length, angle), Polar(c, width / 2, angle + 90), Polar(c, width / 2, angle + 180)})
                g.FillEllipse(b, c.X - width / 2, c.Y - width / 2, width, width)
            End Using
        End Sub
    End Module

End Namespace
