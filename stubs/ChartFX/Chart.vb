' Stand-in for the SoftwareFX.ChartFX.Lite chart control, written from the console's callers (the
' Results window): the data, series and labels are kept here and drawn by a ZedGraph control inside.
Imports ZedGraph

Namespace SoftwareFX.ChartFX.Lite

    Public Enum Gallery
        Lines
        Bar
    End Enum

    Public Enum COD
        Values
    End Enum

    Public Enum ClearDataFlag
        AllData
    End Enum

    ''' <summary>
    ''' NSeries series of NValues points each. Value(series, point) fills them between OpenData and
    ''' CloseData; a point never given a value is not drawn. Points are labelled Legend(point), or
    ''' else numbered from 1, and series are named SerLeg(series) in the legend box.
    ''' </summary>
    Public Class Chart
        Inherits UserControl

        Private ReadOnly Graph As New ZedGraphControl
        Private ReadOnly Palette() As Color = {Color.Red, Color.Blue, Color.LimeGreen, Color.Orange, Color.Magenta, Color.Cyan}
        Private ReadOnly pSeries As New List(Of SeriesAttributes)
        Private Data(,) As Double
        Private pSerLeg() As String
        Private pLegend() As String
        Private pNSeries As Integer
        Private pNValues As Integer
        Private DataOpen As Boolean
        Private pGallery As Gallery = Gallery.Lines
        Private pBorder As Boolean = True
        Private pInsideColor As Color = Color.White
        Private pPointLabels As Boolean
        Private pPointLabelColor As Color = Color.Black
        Private pLineStyle As DashStyle = DashStyle.Solid
        Private pLineWidth As Integer = 1
        Private pSerLegBox As Boolean

        Public ReadOnly Property AxisX As ChartAxis
        Public ReadOnly Property AxisY As ChartAxis

        Public Sub New()
            With Graph.GraphPane
                .Title.Text = ""
                .XAxis.Title.Text = ""
                .YAxis.Title.Text = ""
                AxisX = New ChartAxis(Me, .XAxis)
                AxisY = New ChartAxis(Me, .YAxis)
            End With
            Graph.Dock = DockStyle.Fill
            Controls.Add(Graph)
            Allocate()
        End Sub

        ''' <summary>The chart has one title, the pane's own.</summary>
        Public ReadOnly Property Titles As ZedGraph.Label()
            Get
                Return {Graph.GraphPane.Title}
            End Get
        End Property

        Public Property NSeries As Integer
            Get
                Return pNSeries
            End Get
            Set(ByVal value As Integer)
                pNSeries = value
                Allocate()
            End Set
        End Property

        Public Property NValues As Integer
            Get
                Return pNValues
            End Get
            Set(ByVal value As Integer)
                pNValues = value
                Allocate()
            End Set
        End Property

        Public Sub ClearData(ByVal flag As ClearDataFlag)
            pNSeries = 0
            pNValues = 0
            Allocate()
        End Sub

        ''' <summary>Starts filling nSeries series of nValues points; nothing is drawn until CloseData.</summary>
        Public Sub OpenData(ByVal kind As COD, ByVal nSeries As Integer, ByVal nValues As Integer)
            DataOpen = True
            pNSeries = nSeries
            pNValues = nValues
            Allocate()
        End Sub

        Public Sub CloseData(ByVal kind As COD)
            DataOpen = False
            Changed()
        End Sub

        Public Property Value(ByVal series As Integer, ByVal point As Integer) As Double
            Get
                Return Data(series, point)
            End Get
            Set(ByVal value As Double)
                Data(series, point) = value
                Changed()
            End Set
        End Property

        Public Property SerLeg(ByVal series As Integer) As String
            Get
                Return pSerLeg(series)
            End Get
            Set(ByVal value As String)
                pSerLeg(series) = value
                Changed()
            End Set
        End Property

        Public Property Legend(ByVal point As Integer) As String
            Get
                Return pLegend(point)
            End Get
            Set(ByVal value As String)
                pLegend(point) = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property Series(ByVal index As Integer) As SeriesAttributes
            Get
                Return pSeries(index)
            End Get
        End Property

        Public Property Gallery As Gallery
            Get
                Return pGallery
            End Get
            Set(ByVal value As Gallery)
                pGallery = value
                Changed()
            End Set
        End Property

        Public Property Border As Boolean
            Get
                Return pBorder
            End Get
            Set(ByVal value As Boolean)
                pBorder = value
                Changed()
            End Set
        End Property

        Public Property InsideColor As Color
            Get
                Return pInsideColor
            End Get
            Set(ByVal value As Color)
                pInsideColor = value
                Changed()
            End Set
        End Property

        Public Property PointLabels As Boolean
            Get
                Return pPointLabels
            End Get
            Set(ByVal value As Boolean)
                pPointLabels = value
                Changed()
            End Set
        End Property

        Public Property PointLabelColor As Color
            Get
                Return pPointLabelColor
            End Get
            Set(ByVal value As Color)
                pPointLabelColor = value
                Changed()
            End Set
        End Property

        Public Property LineStyle As DashStyle
            Get
                Return pLineStyle
            End Get
            Set(ByVal value As DashStyle)
                pLineStyle = value
                Changed()
            End Set
        End Property

        Public Property LineWidth As Integer
            Get
                Return pLineWidth
            End Get
            Set(ByVal value As Integer)
                pLineWidth = value
                Changed()
            End Set
        End Property

        Public Property SerLegBox As Boolean
            Get
                Return pSerLegBox
            End Get
            Set(ByVal value As Boolean)
                pSerLegBox = value
                Changed()
            End Set
        End Property

        ''' <summary>
        ''' Sizes the data for NSeries and NValues with every point unset. Series keep their colours;
        ''' new ones take the next palette colour.
        ''' </summary>
        Private Sub Allocate()
            Data = New Double(pNSeries - 1, pNValues - 1) {}
            For i As Integer = 0 To pNSeries - 1
                For j As Integer = 0 To pNValues - 1
                    Data(i, j) = PointPair.Missing
                Next
            Next
            ReDim pSerLeg(pNSeries - 1)
            ReDim pLegend(pNValues - 1)
            Do While pSeries.Count < pNSeries
                pSeries.Add(New SeriesAttributes(Me, Palette(pSeries.Count Mod Palette.Length)))
            Loop
            Do While pSeries.Count > pNSeries
                pSeries.RemoveAt(pSeries.Count - 1)
            Loop
            Changed()
        End Sub

        ''' <summary>Hands the whole chart to the ZedGraph pane again, unless data is being filled.</summary>
        Friend Sub Changed()
            If DataOpen Then Exit Sub
            Dim pane As GraphPane = Graph.GraphPane
            pane.CurveList.Clear()
            pane.GraphObjList.Clear()
            pane.Border.IsVisible = pBorder
            pane.Chart.Fill = New Fill(pInsideColor)
            pane.Legend.IsVisible = pSerLegBox
            Dim labels(pNValues - 1) As String
            For j As Integer = 0 To pNValues - 1
                labels(j) = If(pLegend(j), CStr(j + 1))
            Next
            pane.XAxis.Type = AxisType.Text
            pane.XAxis.Scale.TextLabels = labels
            For i As Integer = 0 To pNSeries - 1
                Dim points As New PointPairList
                For j As Integer = 0 To pNValues - 1
                    points.Add(j + 1, Data(i, j))
                Next
                If pGallery = Gallery.Bar Then
                    pane.AddBar(pSerLeg(i), points, pSeries(i).Color).Bar.Fill = New Fill(pSeries(i).Color)
                Else
                    Dim line As LineItem = pane.AddCurve(pSerLeg(i), points, pSeries(i).Color, SymbolType.Circle)
                    line.Line.Style = pLineStyle
                    line.Line.Width = pLineWidth
                    line.Symbol.Fill = New Fill(pSeries(i).Color)
                End If
            Next
            pane.YAxis.Scale.MinAuto = True
            Graph.AxisChange()
            If AxisY.ForceZero AndAlso pane.YAxis.Scale.Min > 0 Then pane.YAxis.Scale.Min = 0
            If pPointLabels Then
                If pGallery = Gallery.Bar Then
                    BarItem.CreateBarLabels(pane, False, pane.YAxis.Scale.Format, Font.Name, Font.Size, pPointLabelColor, Font.Bold, False, False)
                Else
                    For Each curve As CurveItem In pane.CurveList
                        For j As Integer = 0 To curve.Points.Count - 1
                            Dim p As PointPair = curve.Points(j)
                            If p.IsMissing Then Continue For
                            Dim valueLabel As New TextObj(p.Y.ToString(pane.YAxis.Scale.Format), p.X, p.Y, CoordType.AxisXYScale, AlignH.Center, AlignV.Bottom)
                            valueLabel.FontSpec = New FontSpec(Font.Name, Font.Size, pPointLabelColor, Font.Bold, False, False)
                            valueLabel.FontSpec.Border.IsVisible = False
                            valueLabel.FontSpec.Fill.IsVisible = False
                            pane.GraphObjList.Add(valueLabel)
                        Next
                    Next
                End If
            End If
            Graph.Invalidate()
        End Sub
    End Class

    ''' <summary>What Series(i) hands out: the series' colour.</summary>
    Public Class SeriesAttributes
        Private ReadOnly Owner As Chart
        Private pColor As Color

        Friend Sub New(ByVal owner As Chart, ByVal color As Color)
            Me.Owner = owner
            pColor = color
        End Sub

        Public Property Color As Color
            Get
                Return pColor
            End Get
            Set(ByVal value As Color)
                pColor = value
                Owner.Changed()
            End Set
        End Property
    End Class

    ''' <summary>An axis: its title and label format are the ZedGraph axis's own.</summary>
    Public Class ChartAxis
        Private ReadOnly Owner As Chart
        Private ReadOnly Axis As Axis

        ''' <summary>When set, the scale starts at zero however high the data lies.</summary>
        Public Property ForceZero As Boolean

        Public ReadOnly Property LabelsFormat As ValueFormat

        Friend Sub New(ByVal owner As Chart, ByVal axis As Axis)
            Me.Owner = owner
            Me.Axis = axis
            LabelsFormat = New ValueFormat(axis)
        End Sub

        Public ReadOnly Property Title As AxisLabel
            Get
                Return Axis.Title
            End Get
        End Property

        ''' <summary>Scales the axis to the data again.</summary>
        Public Sub AdjustScale()
            Owner.Changed()
        End Sub
    End Class

    ''' <summary>An axis's label format: Decimals places after the point.</summary>
    Public Class ValueFormat
        Private ReadOnly Axis As Axis
        Private pDecimals As Integer

        Friend Sub New(ByVal axis As Axis)
            Me.Axis = axis
        End Sub

        Public Property Decimals As Integer
            Get
                Return pDecimals
            End Get
            Set(ByVal value As Integer)
                pDecimals = value
                Axis.Scale.Format = "F" & value
            End Set
        End Property
    End Class

End Namespace
