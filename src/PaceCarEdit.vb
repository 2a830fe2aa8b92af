''' <summary>
''' Edits a car's pace car throttle profile: sample set 3 is the user-editable track, and sets 1 and
''' 2 are lap traces shown for reference, with sample i plotted at i/10 seconds on a ZedGraph chart.
''' The mouse handlers let the user drag two blue markers (V1/V2) that bound a range, and drag
''' points of the user curve. While dragging, only chart points change; the mouse-up handler writes
''' the final value into PaceCar.PCThrottle, and a drag inside the range moves every sample in it. A
''' context menu toggles bit 0 of a sample's modifiers, which drives the point colour through its Z
''' value. The buttons create, save, copy, delete, shift and play throttles, and the load and close
''' handlers save and restore each car's PaceCar flag.
''' </summary>
Public Class PaceCarEdit
    ''' <summary>
    ''' Car whose throttle is being edited; LoadPaceCar reassigns it whenever the car ID or the
    ''' selected throttle changes.
    ''' </summary>
    Private PaceCar As Car
    ''' <summary>
    ''' Indexed by Car.ID, so this covers IDs 0 through 6; filled on Load and written back to every
    ''' car on close.
    ''' </summary>
    Private SavedPaceFlags(6) As Boolean
    ''' <summary>
    ''' Object grabbed by the last left mouse-down: a V1/V2 LineObj or a PointPair of the user
    ''' curve. It is Nothing when the press hit neither.
    ''' </summary>
    Private dragObj As Object
    ''' <summary>
    ''' Index into sample set 3 of the point last right-clicked, or -1 when the click did not land
    ''' on a user point.
    ''' </summary>
    Private clickItem As Integer
    ''' <summary>
    ''' v1 and v2 are the range markers. UpdateChart recreates them at x = 0 on every redraw, so any
    ''' range is lost after a reload.
    ''' </summary>
    Private v1 As ZedGraph.LineObj
    Private v2 As ZedGraph.LineObj
    ''' <summary>
    ''' Green marker for the playback position, moved by GraphTimer_Tick.
    ''' </summary>
    Private vplay As ZedGraph.LineObj

    ''' <summary>
    ''' Combo box entry: ToString returns Name, so the list shows the throttle name while ID keeps
    ''' the database row for SetListID and GetListID.
    ''' </summary>
    Private Class myListItem
        Public ID As Integer
        Public Name As String
        Public Sub New(ByVal i As Integer, ByVal n As String)
            ID = i
            Name = n
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function

    End Class


    ''' <summary>
    ''' Rebuilds the whole chart from PaceCar.PCThrottle. The title keeps its placeholder text
    ''' unless sample set 3 has data.
    ''' </summary>
    Private Sub UpdateChart()

        ThrottleChart.GraphPane.Title.Text = "No car or throttle loaded yet"
        ThrottleChart.GraphPane.Title.FontSpec.Family = "Arial"
        ThrottleChart.GraphPane.Title.FontSpec.Size = 16
        ThrottleChart.GraphPane.Title.FontSpec.IsBold = True

        ThrottleChart.GraphPane.XAxis.Title.Text = "Seconds after start/finish crossing"
        ThrottleChart.GraphPane.XAxis.Title.FontSpec.Family = "Arial"
        ThrottleChart.GraphPane.XAxis.Title.FontSpec.Size = 14
        ThrottleChart.GraphPane.XAxis.Title.FontSpec.IsBold = True

        ThrottleChart.GraphPane.YAxis.Title.Text = "Throttle position"
        ThrottleChart.GraphPane.YAxis.Title.FontSpec.Family = "Arial"
        ThrottleChart.GraphPane.YAxis.Title.FontSpec.Size = 14
        ThrottleChart.GraphPane.YAxis.Title.FontSpec.IsBold = True

        ThrottleChart.GraphPane.XAxis.Scale.FontSpec.Family = "Arial"
        ThrottleChart.GraphPane.XAxis.Scale.FontSpec.Size = 12
        ThrottleChart.GraphPane.XAxis.Scale.FontSpec.IsBold = False
        ThrottleChart.GraphPane.XAxis.Scale.MajorStep = 0.5
        ThrottleChart.GraphPane.XAxis.Scale.MinorStep = 0.1

        ThrottleChart.GraphPane.YAxis.Scale.FontSpec.Family = "Arial"
        ThrottleChart.GraphPane.YAxis.Scale.FontSpec.Size = 12
        ThrottleChart.GraphPane.YAxis.Scale.FontSpec.IsBold = False
        ThrottleChart.GraphPane.YAxis.Scale.Min = 0
        ' Throttle values run from 0 to 63, the same limits that the drag and shift code clamp to.
        ThrottleChart.GraphPane.YAxis.Scale.Max = 63
        ThrottleChart.GraphPane.YAxis.Scale.MajorStep = 5
        ThrottleChart.GraphPane.YAxis.Scale.MinorStep = 1

        ThrottleChart.GraphPane.IsFontsScaled = False

        ' Clearing both lists discards the old markers and curves, which is why v1, v2 and vplay
        ' are created again below.
        ThrottleChart.GraphPane.CurveList.Clear()
        ThrottleChart.GraphPane.GraphObjList.Clear()

        If Not PaceCar Is Nothing Then

            Dim my1, my2, my3 As ZedGraph.LineItem

            ' The user curve is added first, so it is CurveList(0); every edit handler writes to
            ' CurveList(0) by that position.
            If PaceCar.PCThrottle.Count(3) > 0 Then
                ThrottleChart.GraphPane.Title.Text = "Pace Car Throttle '" & PaceCar.PCThrottle.Description & "' on Car ID #" & PaceCar.ID
                Dim vlist3 As New ZedGraph.PointPairList
                For i As Integer = 0 To PaceCar.PCThrottle.Count(3) - 1
                    ' Uses the x, y, z overload: the modifier becomes Z for the colour gradient,
                    ' and the tag stays empty. The handlers rely on that empty tag to tell user
                    ' points from lap points.
                    vlist3.Add(i / 10, PaceCar.PCThrottle.Value(3, i), PaceCar.PCThrottle.Modifiers(3, i))
                Next
                my3 = ThrottleChart.GraphPane.AddCurve("User Defined", vlist3, Color.Red, ZedGraph.SymbolType.Square)
                my3.Line.Width = 2
                my3.Line.Style = Drawing2D.DashStyle.Solid
                my3.IsSelectable = True

                ' GradientByZ over 0..1 colours a point red when its modifier is 0 and blue when
                ' it is 1, so lane-change samples show in blue.
                Dim f As New ZedGraph.Fill(Color.Red, Color.Blue)
                f.Type = ZedGraph.FillType.GradientByZ
                f.RangeMin = 0
                f.RangeMax = 1
                f.RangeDefault = 0
                my3.Line.GradientFill = f
                my3.Symbol.Fill = f

                ' XScaleYChartFraction puts X in seconds while Y runs from 0 to 1 of the chart
                ' height, so the line spans the full plot at any scale.
                vplay = New ZedGraph.LineObj(Color.Green, 0, 0, 0, 1)
                vplay.Location.CoordinateFrame = ZedGraph.CoordType.XScaleYChartFraction
                vplay.Tag = "VPLAY"
                ThrottleChart.GraphPane.GraphObjList.Add(vplay)

                v1 = New ZedGraph.LineObj(Color.Blue, 0, 0, 0, 1)
                v1.Location.CoordinateFrame = ZedGraph.CoordType.XScaleYChartFraction
                v1.Tag = "V1"
                ThrottleChart.GraphPane.GraphObjList.Add(v1)
                v2 = New ZedGraph.LineObj(Color.Blue, 0, 0, 0, 1)
                v2.Location.CoordinateFrame = ZedGraph.CoordType.XScaleYChartFraction
                v2.Tag = "V2"
                ThrottleChart.GraphPane.GraphObjList.Add(v2)

            End If
            If PaceCar.PCThrottle.Count(1) > 0 Then
                Dim vlist As New ZedGraph.PointPairList
                For i As Integer = 0 To PaceCar.PCThrottle.Count(1) - 1
                    ' The lap points get a non-empty string tag (Str of the value), which makes
                    ' the hit tests ignore them as drag or menu targets.
                    vlist.Add(i / 10, PaceCar.PCThrottle.Value(1, i), Str(PaceCar.PCThrottle.Value(1, i)))
                Next
                my1 = ThrottleChart.GraphPane.AddCurve("Lap 1", vlist, Color.Purple, ZedGraph.SymbolType.None)
                my1.Line.Style = Drawing2D.DashStyle.Dot
                my1.IsSelectable = False
            End If
            If PaceCar.PCThrottle.Count(2) > 0 Then
                Dim vlist2 As New ZedGraph.PointPairList
                For i As Integer = 0 To PaceCar.PCThrottle.Count(2) - 1
                    vlist2.Add(i / 10, PaceCar.PCThrottle.Value(2, i), Str(PaceCar.PCThrottle.Value(2, i)))
                Next
                my2 = ThrottleChart.GraphPane.AddCurve("Lap 2", vlist2, Color.Black, ZedGraph.SymbolType.None)
                my2.Line.Style = Drawing2D.DashStyle.Dot
                my2.IsSelectable = False
            End If
        End If

        ' AxisChange recomputes the axis ranges for the new curves before the repaint.
        ThrottleChart.AxisChange()
        ThrottleChart.Refresh()
    End Sub

    ''' <summary>
    ''' Replaces the chart's default context menu with a single checked "Lane Change" item when the
    ''' right-click lands on a user point. Otherwise it leaves the menu alone and sets clickItem to
    ''' -1.
    ''' </summary>
    Private Sub ContextMenuBuilderEventHandler(ByVal sender As ZedGraph.ZedGraphControl, ByVal menuStrip As System.Windows.Forms.ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraph.ZedGraphControl.ContextMenuObjectState) Handles ThrottleChart.ContextMenuBuilder
        Dim curveIndex As Integer
        Dim dataObj As Object = Nothing
        Dim mnuItem As ToolStripMenuItem

        ' FindNearestObject needs a Graphics to measure hit areas; the Using block disposes it
        ' right away.
        Using g As Graphics = CreateGraphics()
            ThrottleChart.GraphPane.FindNearestObject(mousePt, g, dataObj, curveIndex)
        End Using
        If Not dataObj Is Nothing Then
            ' Only the user curve's points have no tag; a lap curve's index is not a user sample.
            If dataObj.GetType Is GetType(ZedGraph.LineItem) AndAlso curveIndex >= 0 AndAlso Len(CType(dataObj, ZedGraph.LineItem).Points(curveIndex).Tag) = 0 Then
                clickItem = curveIndex
                menuStrip.Items.Clear()
                mnuItem = menuStrip.Items.Add("Lane Change", Nothing, AddressOf ToggleLaneChange)
                ' The check mark shows bit 0 of the clicked sample's modifiers.
                If BitHandling.IsBitSet(PaceCar.PCThrottle.Modifiers(3, clickItem), 0) Then
                    mnuItem.Checked = True
                Else
                    mnuItem.Checked = False
                End If
            Else
                clickItem = -1
            End If
        Else
            clickItem = -1
        End If
    End Sub
    ''' <summary>
    ''' Menu callback that flips the lane change bit, using clickItem from
    ''' ContextMenuBuilderEventHandler.
    ''' </summary>
    Private Sub ToggleLaneChange()
        Dim rangeStart, rangeEnd, p As Double
        Dim bitval As Boolean
        Dim i As Integer

        If clickItem >= 0 Then
            rangeStart = Math.Min(Me.v1.Location.X, Me.v2.Location.X)
            rangeEnd = Math.Max(Me.v1.Location.X, Me.v2.Location.X)

            ' The new value is the inverse of the clicked point's bit, applied to the whole range.
            ' A mixed range therefore becomes uniform rather than each bit flipping separately.
            bitval = BitHandling.IsBitSet(PaceCar.PCThrottle.Modifiers(3, clickItem), 0)

            p = clickItem / 10
            ' Sample times are i/10, so clickItem 13 tests 1.3 seconds against the marker span.
            If (p >= rangeStart AndAlso p <= rangeEnd) Then
                'We need to account for moving a section of points
                For i = 0 To PaceCar.PCThrottle.Count(3) - 1
                    p = i / 10
                    If (p >= rangeStart AndAlso p <= rangeEnd) Then
                        'We need to change this one
                        PaceCar.PCThrottle.Modifiers(3, i) = BitHandling.BitSet(PaceCar.PCThrottle.Modifiers(3, i), 0, Not bitval)
                        ' Copying the modifier into Z makes the gradient recolour the point on the
                        ' next refresh.
                        ThrottleChart.GraphPane.CurveList(0).Points(i).Z = PaceCar.PCThrottle.Modifiers(3, i)
                    End If
                Next
            Else
                'We just need to do this one
                PaceCar.PCThrottle.Modifiers(3, clickItem) = BitHandling.BitSet(PaceCar.PCThrottle.Modifiers(3, clickItem), 0, Not bitval)
                ThrottleChart.GraphPane.CurveList(0).Points(clickItem).Z = PaceCar.PCThrottle.Modifiers(3, clickItem)
            End If

            ThrottleChart.Refresh()

        End If
    End Sub


    ''' <summary>
    ''' Commits a drag. A marker snaps to a half step between samples, and a point drag writes the
    ''' clamped, rounded value into sample set 3. Returning True tells ZedGraph the event was
    ''' handled.
    ''' </summary>
    Private Function MouseUpHandler(ByVal sender As ZedGraph.ZedGraphControl, ByVal e As System.Windows.Forms.MouseEventArgs) As Boolean Handles ThrottleChart.MouseUpEvent

        If e.Button = Windows.Forms.MouseButtons.Left AndAlso Not dragObj Is Nothing Then
            Dim rangeStart, rangeEnd, p, vx, vy As Double

            If dragObj.GetType Is GetType(ZedGraph.LineObj) Then
                Dim d As ZedGraph.LineObj = dragObj
                ThrottleChart.GraphPane.ReverseTransform(e.Location, vx, vy)

                ' Snapping: near the start the marker goes to 0, near the end to the last sample
                ' time, else between samples. For example, 1.23 truncates to 1.2 and becomes 1.25,
                ' so the range test includes 1.3 and beyond but not 1.2.
                If vx < 0.05 Then
                    vx = 0
                ElseIf vx >= (PaceCar.PCThrottle.Count(3) - 1) / 10 - 0.05 Then
                    vx = (PaceCar.PCThrottle.Count(3) - 1) / 10
                Else
                    vx = Math.Truncate(vx * 10) / 10
                    vx = vx + 0.05
                End If

                d.Location.X = vx
                d.Location.X1 = vx

                ThrottleChart.Refresh()
                Return True
            ElseIf dragObj.GetType Is GetType(ZedGraph.PointPair) Then
                Dim d As ZedGraph.PointPair = dragObj
                'Check for a change across all points, only applies to the first curve index
                rangeStart = Math.Min(Me.v1.Location.X, Me.v2.Location.X)
                rangeEnd = Math.Max(Me.v1.Location.X, Me.v2.Location.X)
                ThrottleChart.GraphPane.ReverseTransform(e.Location, vx, vy)
                ' Clamped to 0..63, then rounded: a drop at 40.6 stores 41.
                If vy < 0 Then
                    vy = 0
                ElseIf vy > 63 Then
                    vy = 63
                End If
                vy = Math.Round(vy)
                p = d.X
                ' The grabbed point's time decides the mode: inside the V1/V2 span, every sample
                ' in the span takes the new value; otherwise only this one changes.
                If (p >= rangeStart AndAlso p <= rangeEnd) Then
                    'We need to account for moving a section of points
                    For i As Integer = 0 To PaceCar.PCThrottle.Count(3) - 1
                        p = i / 10
                        If (p >= rangeStart AndAlso p <= rangeEnd) Then
                            'We need to change this one
                            PaceCar.PCThrottle.Value(3, i) = vy
                            ThrottleChart.GraphPane.CurveList(0).Points(i).Y = PaceCar.PCThrottle.Value(3, i)
                        End If
                    Next
                Else
                    'We just need to do this one
                    d.Y = vy
                    ' d.X * 10 is converted back to an integer sample index; for example, 1.3 * 10
                    ' rounds to index 13.
                    PaceCar.PCThrottle.Value(3, d.X * 10) = d.Y
                End If
                ThrottleChart.Refresh()
                Return True

            End If

        End If
        Return False
    End Function

    ''' <summary>
    ''' During a left drag, this gives live feedback by moving only the chart objects, not the
    ''' stored throttle, which changes in MouseUpHandler. With no button held, it only sets the
    ''' cursor over draggable items.
    ''' </summary>
    Private Function MouseMoveHandler(ByVal sender As ZedGraph.ZedGraphControl, ByVal e As System.Windows.Forms.MouseEventArgs) As Boolean Handles ThrottleChart.MouseMoveEvent

        Dim curveIndex As Integer
        Dim dataObj As Object = Nothing

        If e.Button = Windows.Forms.MouseButtons.Left AndAlso Not dragObj Is Nothing Then
            Dim rangeStart, rangeEnd, vx, vy As Double
            If dragObj.GetType Is GetType(ZedGraph.LineObj) Then
                Dim d As ZedGraph.LineObj = dragObj

                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.VSplit

                ThrottleChart.GraphPane.ReverseTransform(e.Location, vx, vy)

                ' Unlike mouse-up, the marker follows the mouse freely, clamped to the 0 to
                ' last-sample-time span; snapping happens on release.
                If vx < 0 Then vx = 0
                If vx > (PaceCar.PCThrottle.Count(3) - 1) / 10 Then vx = (PaceCar.PCThrottle.Count(3) - 1) / 10

                d.Location.X = vx
                d.Location.X1 = vx

                ThrottleChart.Refresh()
                Return True
            ElseIf dragObj.GetType Is GetType(ZedGraph.PointPair) Then
                Dim d As ZedGraph.PointPair = dragObj
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.HSplit
                'Check for a change across all points, only applies to the first curve index
                rangeStart = Math.Min(v1.Location.X, v2.Location.X)
                rangeEnd = Math.Max(v1.Location.X, v2.Location.X)
                ThrottleChart.GraphPane.ReverseTransform(e.Location, vx, vy)
                If vy < 0 Then
                    vy = 0
                ElseIf vy > 63 Then
                    vy = 63
                End If
                vy = Math.Round(vy)
                ' Same range rule as MouseUpHandler, but it changes the plotted Y values only.
                If (d.X >= rangeStart AndAlso d.X <= rangeEnd) Then
                    'We need to account for moving a section of points
                    For i As Integer = 0 To PaceCar.PCThrottle.Count(3) - 1
                        If (i / 10 >= rangeStart AndAlso i / 10 <= rangeEnd) Then
                            'We need to change this one
                            ThrottleChart.GraphPane.CurveList(0).Points(i).Y = vy
                        End If
                    Next
                Else
                    'We just need to do this one
                    d.Y = vy
                End If

                ThrottleChart.Refresh()
                Return True

            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.None Then
            Using g As Graphics = CreateGraphics()
                ThrottleChart.GraphPane.FindNearestObject(e.Location, g, dataObj, curveIndex)
            End Using

            If Not dataObj Is Nothing Then
                If dataObj.GetType Is GetType(ZedGraph.LineObj) Then
                    Dim d As ZedGraph.LineObj = dataObj
                    If d.Tag = "V1" OrElse d.Tag = "V2" Then
                        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.VSplit
                        Return True
                    End If
                ElseIf dataObj.GetType Is GetType(ZedGraph.LineItem) AndAlso curveIndex >= 0 Then
                    Dim d As ZedGraph.LineItem = dataObj
                    If Len(d.Points(curveIndex).Tag) = 0 Then
                        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.HSplit
                        Return True
                    End If
                End If
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Chooses what a left press grabs: a V1/V2 marker first, else an untagged user point. Any
    ''' other press clears dragObj, so later move and up events do nothing.
    ''' </summary>
    Private Function MouseDownHandler(ByVal sender As ZedGraph.ZedGraphControl, ByVal e As System.Windows.Forms.MouseEventArgs) As Boolean Handles ThrottleChart.MouseDownEvent
        Dim curveIndex As Integer
        Dim dataObj As Object = Nothing

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Using g As Graphics = CreateGraphics()
                ThrottleChart.GraphPane.FindNearestObject(e.Location, g, dataObj, curveIndex)
            End Using

            If Not dataObj Is Nothing Then
                If dataObj.GetType Is GetType(ZedGraph.LineObj) Then
                    Dim d As ZedGraph.LineObj = dataObj
                    If d.Tag = "V1" OrElse d.Tag = "V2" Then
                        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.VSplit
                        dragObj = d
                        Return True
                    End If
                ElseIf dataObj.GetType Is GetType(ZedGraph.LineItem) AndAlso curveIndex >= 0 Then
                    Dim d As ZedGraph.LineItem = dataObj
                    If Len(d.Points(curveIndex).Tag) = 0 Then
                        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.HSplit
                        ' Keeps the PointPair itself, so later handlers can change its Y and read
                        ' its X directly.
                        dragObj = d.Points(curveIndex)
                        Return True
                    End If
                End If
            End If

        End If

        dragObj = Nothing
        Return False
    End Function


    ''' <summary>
    ''' Moves the green marker to the sample the car reports as its current throttle position. The
    ''' timer stops during the tick and restarts after, so slow repaints cannot stack ticks.
    ''' </summary>
    Private Sub GraphTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GraphTimer.Tick

        GraphTimer.Stop()

        If ThrottleChart.GraphPane.CurveList.Count > 0 AndAlso Not (PaceCar Is Nothing) Then
            ' The bound comes from the point count of CurveList(0); positions outside 0..count-1
            ' leave the marker where it is.
            Dim max As Integer = ThrottleChart.GraphPane.CurveList(0).Points.Count
            Dim position As Integer

            position = PaceCar.LapThrottlePos
            If position >= 0 AndAlso position < max Then
                vplay.Location.X = position / 10
                ThrottleChart.Refresh()
            End If

        End If
        GraphTimer.Start()

    End Sub

    ''' <summary>
    ''' Raises every user sample by one, capping each at 63, so a flat section at 63 stays flat
    ''' while lower samples rise. The chart is synced point by point.
    ''' </summary>
    Private Sub ShiftUpBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftUpBtn.Click
        If ThrottleChart.GraphPane.CurveList.Count > 0 AndAlso Not PaceCar Is Nothing Then
            For i As Integer = 0 To PaceCar.PCThrottle.Count(3) - 1
                If PaceCar.PCThrottle.Value(3, i) < 63 Then
                    PaceCar.PCThrottle.Value(3, i) += 1
                End If
                ThrottleChart.GraphPane.CurveList(0).Points(i).Y = PaceCar.PCThrottle.Value(3, i)
            Next
            ThrottleChart.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Lowers every user sample by one, flooring at 0, then mirrors the values onto CurveList(0).
    ''' </summary>
    Private Sub ShiftDownBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftDownBtn.Click
        If ThrottleChart.GraphPane.CurveList.Count > 0 AndAlso Not PaceCar Is Nothing Then
            For i As Integer = 0 To PaceCar.PCThrottle.Count(3) - 1
                If PaceCar.PCThrottle.Value(3, i) > 0 Then
                    PaceCar.PCThrottle.Value(3, i) -= 1
                End If
                ThrottleChart.GraphPane.CurveList(0).Points(i).Y = PaceCar.PCThrottle.Value(3, i)
            Next
            ThrottleChart.Refresh()
        End If
    End Sub


    ''' <summary>
    ''' After the dialog returns OK, builds a flat throttle: Duration seconds at 10 samples per
    ''' second, plus one. For example, 5 seconds gives 51 samples covering 0 to 5.0 s, all set to
    ''' the dialog's throttle value.
    ''' </summary>
    Private Sub NewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewBtn.Click
        Dim result As DialogResult

        If Not PaceCar Is Nothing Then
            CreatePaceCarThrottle.TopMost = True
            result = CreatePaceCarThrottle.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then
                PaceCar.PCThrottle.Reset()
                PaceCar.PCThrottle.Description = "Untitled"
                PaceCar.PCThrottle.Count(3) = (CreatePaceCarThrottle.Duration.Value * 10) + 1
                For i As Integer = 0 To PaceCar.PCThrottle.Count(3) - 1
                    PaceCar.PCThrottle.Value(3, i) = CreatePaceCarThrottle.ThrottleValue.Value
                Next
                PaceCar.PCThrottle.Save(True)
                ' The list is reloaded from the database and then reselected by row ID. Selecting
                ' it fires SelectedIndexChanged, which reloads and redraws the throttle.
                UpdateThrottleList()
                SetListID(ThrottleList, PaceCar.PCThrottle.dRowID)

            End If

        End If

    End Sub

    Private Sub SaveBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBtn.Click
        If Not PaceCar Is Nothing AndAlso PaceCar.PCThrottle.Count(3) > 0 Then
            ' Passes False to Save, while NewBtn_Click and CopyBtn_Click pass True.
            PaceCar.PCThrottle.Save(False)
            UpdateThrottleList()
            SetListID(ThrottleList, PaceCar.PCThrottle.dRowID)
        End If
    End Sub

    Private Sub CopyBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyBtn.Click
        If Not PaceCar Is Nothing AndAlso PaceCar.PCThrottle.Count(3) > 0 Then
            ' The only difference from SaveBtn_Click is the "Copy of " prefix and the True passed
            ' to Save.
            PaceCar.PCThrottle.Description = "Copy of " & PaceCar.PCThrottle.Description
            PaceCar.PCThrottle.Save(True)
            UpdateThrottleList()
            SetListID(ThrottleList, PaceCar.PCThrottle.dRowID)
        End If
    End Sub

    Private Sub DeleteBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteBtn.Click
        If Not PaceCar Is Nothing AndAlso PaceCar.PCThrottle.Count(3) > 0 Then
            If MsgBox("Are you sure you want to delete this pace car?", MsgBoxStyle.YesNo, "Delete Pace Car") = MsgBoxResult.Yes Then
                ' After Delete, the reselect uses whatever dRowID now holds; if no list item
                ' matches, SetListID clears the selection. UpdateChart then redraws from the
                ' current PCThrottle.
                PaceCar.PCThrottle.Delete()
                UpdateThrottleList()
                SetListID(ThrottleList, PaceCar.PCThrottle.dRowID)
                UpdateChart()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Starts playback: marks the car as pace car in editing mode, hands it to MainPB starting from
    ''' sample 0's value and modifiers, and polls every 100 ms, the same spacing as the chart's
    ''' samples.
    ''' </summary>
    Private Sub PlayBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayBtn.Click
        If Not PaceCar Is Nothing AndAlso PaceCar.PCThrottle.Count(3) > 0 Then
            PaceCar.PaceCar = True
            PaceCar.PCThrottle.Editing = True
            MainPB.EnablePaceCar(PaceCar)
            MainPB.SetPaceCar(PaceCar, PaceCar.PCThrottle.Value(3, 0), PaceCar.PCThrottle.Modifiers(3, 0))
            GraphTimer.Interval = 100
            GraphTimer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Undoes PlayBtn_Click, sets the MainPB pace values to 0, and returns the green marker to 0.
    ''' </summary>
    Private Sub StopBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopBtn.Click
        If Not PaceCar Is Nothing AndAlso PaceCar.PCThrottle.Count(3) > 0 Then
            PaceCar.PaceCar = False
            PaceCar.PCThrottle.Editing = False
            MainPB.DisablePaceCar(PaceCar)
            MainPB.SetPaceCar(PaceCar, 0, 0)
            GraphTimer.Stop()
            If ThrottleChart.GraphPane.CurveList.Count > 0 Then
                vplay.Location.X = 0
                ThrottleChart.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores every car's PaceCar flag saved on Load and clears Editing. If MainPB is open, it
    ''' also reloads car settings and starts a race in Qualify mode.
    ''' </summary>
    Private Sub PaceCarEdit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim c As Car
        GraphTimer.Stop()
        'Reset Pace Car
        For Each c In Cars
            c.PaceCar = SavedPaceFlags(c.ID)
            c.PCThrottle.Editing = False
        Next
        If MainPB.IsOpen Then
            MainForm.LoadCarSettings()
            Race.StartRace(RaceControl.RaceModes.Qualify)
        End If
    End Sub

    ''' <summary>
    ''' Saves the flags before anything changes, then opens on car 1 with that car's current
    ''' throttle.
    ''' </summary>
    Private Sub PaceCarEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim c As Car
        For Each c In Cars
            SavedPaceFlags(c.ID) = c.PaceCar
        Next
        SelectPaceCar(1, 0)
    End Sub

    ''' <summary>
    ''' Fills ThrottleList with every row of the PaceThrottle table, sorted by Name, and opens a new
    ''' connection on each call.
    ''' </summary>
    Private Sub UpdateThrottleList()
        Dim item As myListItem
        Dim rowIndex As Integer

        ThrottleList.Items.Clear()

        Dim dbConn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MySettings.DBFile)
        dbConn.Open()


        Dim dbAdapter As New OleDb.OleDbDataAdapter("SELECT * FROM PaceThrottle ORDER BY Name", dbConn)
        Dim dbTable As New DataTable
        dbAdapter.Fill(dbTable)
        For rowIndex = 0 To dbTable.Rows.Count - 1
            item = New myListItem(dbTable.Rows(rowIndex)("ID"), dbTable.Rows(rowIndex)("Name"))
            ThrottleList.Items.Add(item)
        Next

        dbTable.Dispose()
        dbAdapter.Dispose()

        dbConn.Close()
        dbConn.Dispose()
    End Sub

    ''' <summary>
    ''' Selects the list item whose ID matches. When id is negative or no item matches, the
    ''' selection ends at -1. Changing SelectedIndex fires ThrottleList_SelectedIndexChanged, which
    ''' loads the throttle.
    ''' </summary>
    Private Sub SetListID(ByVal mylist As ComboBox, ByVal id As Integer)
        Dim i As Integer

        ' Clearing the text also fires ThrottleList_TextChanged, which copies the text into the
        ' current throttle's Description.
        mylist.Text = ""
        If id >= 0 Then
            For i = 0 To mylist.Items.Count - 1
                ' Reads ID late-bound, so each item is expected to be a myListItem.
                If mylist.Items(i).ID = id Then
                    mylist.SelectedIndex = i
                    Exit Sub
                End If
            Next
        End If

        mylist.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Returns the database ID of the selected item, or -1 when nothing is selected.
    ''' </summary>
    Private Function GetListID(ByVal mylist As ComboBox) As Integer
        If mylist.SelectedIndex >= 0 Then
            GetListID = mylist.SelectedItem.ID
        Else
            GetListID = -1
        End If
    End Function

    Private Sub ThrottleList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThrottleList.SelectedIndexChanged
        LoadPaceCar()
    End Sub

    ''' <summary>
    ''' Text typed into the combo box becomes the throttle's Description, which SaveBtn_Click and
    ''' CopyBtn_Click then store.
    ''' </summary>
    Private Sub ThrottleList_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThrottleList.TextChanged
        If Not PaceCar Is Nothing Then
            PaceCar.PCThrottle.Description = ThrottleList.Text
        End If
    End Sub

    Private Sub CarID_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CarID.ValueChanged
        LoadPaceCar()
    End Sub

    ''' <summary>
    ''' Car IDs outside 1..6 fall back to 1. The throttle is chosen in this order: tid if positive,
    ''' else the car's current dRowID if positive, else none.
    ''' </summary>
    Public Sub SelectPaceCar(ByVal pcid As Integer, ByVal tid As Integer)
        If pcid >= 1 AndAlso pcid <= 6 Then
            CarID.Value = pcid
        Else
            CarID.Value = 1
        End If
        UpdateThrottleList()
        If tid > 0 Then
            SetListID(ThrottleList, tid)
        ElseIf Cars(CarID.Value).PCThrottle.dRowID > 0 Then
            SetListID(ThrottleList, Cars(CarID.Value).PCThrottle.dRowID)
        Else
            SetListID(ThrottleList, -1)
        End If
    End Sub


    ''' <summary>
    ''' Points PaceCar at the car chosen in CarID and loads the selected throttle only when a list
    ''' item is selected. Otherwise the chart shows whatever that car's PCThrottle already holds.
    ''' </summary>
    Public Sub LoadPaceCar()
        PaceCar = Cars(CarID.Value)
        If ThrottleList.SelectedIndex >= 0 Then
            PaceCar.PCThrottle.Load(GetListID(ThrottleList))
            PaceCar.PCThrottle.Editing = True
        End If
        UpdateChart()
    End Sub

End Class
