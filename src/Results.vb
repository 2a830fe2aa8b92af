' Draws four ChartFX Lite charts from the cars in Race.RaceOrder: time for each lap, each driver's
' best, average and worst lap, the gap to the fastest car at the end of each lap, and fuel used
' per lap. RefreshGraphs rebuilds all four on load and whenever it is called. Each chart is
' cleared, then opened with a series and point count, filled, and closed before its legend and
' axis scale are set. Cars with no laps are skipped everywhere, so indexes stay contiguous. ReDraw
' lays out the tab control and checkbox whenever the form is shown, hidden or resized.
Imports SoftwareFX.ChartFX.Lite

Public Class Results

    ''' <summary>
    ''' A user's close only hides the form and cancels the close, so the same instance and its charts
    ''' are reused. The menu tick is cleared to match.
    ''' </summary>
    Private Sub Results_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        Me.Visible = False
        MainForm.ResultsMenuItem.Checked = False
        e.Cancel = True
    End Sub
    Private Sub Results_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.RefreshGraphs()
    End Sub
    ''' <summary>
    ''' Values written between OpenData and CloseData must fit the counts passed to OpenData. Cars
    ''' with fewer laps than maxLaps leave their trailing points unwritten.
    ''' </summary>
    Public Sub RefreshGraphs()

        Dim C As Car
        Dim C2 As Car
        Dim ts As Long
        Dim i, L As Integer
        Dim maxLaps As Integer = 0
        Dim seriesCount As Integer = 0

        ' One series for each car with laps, and as many points as the car with the most laps.
        For Each C In Race.RaceOrder
            If C.LapCount > 0 Then seriesCount += 1
            maxLaps = Math.Max(maxLaps, C.LapCount)
        Next
        '
        With Me.Chart1
            .Border = False
            .Gallery = Gallery.Lines
            .InsideColor = MainForm.BackColor
            .Titles(0).Text = "Lap Times"
            .AxisX.Title.Text = "Lap Number"
            .AxisY.Title.Text = "Time (seconds)"
            .AxisY.LabelsFormat.Decimals = 3
            .PointLabels = LabelsCheckBox.Checked
            .PointLabelColor = MainForm.LapLabel.ForeColor
            .LineStyle = Drawing2D.DashStyle.Dash
            .LineWidth = 2
            .ClearData(ClearDataFlag.AllData)
            ' The series count comes first and the point count second: one series per car and one
            ' point per lap, so lap L lands at point L - 1.
            .OpenData(COD.Values, seriesCount, maxLaps)
            ' i counts only cars with laps, so series indexes run 0 to seriesCount - 1 without gaps.
            i = 0
            For Each C In Race.RaceOrder
                If C.LapCount > 0 Then
                    .SerLeg(i) = C.Driver
                    .Series(i).Color = C.Colour
                    For L = 1 To C.LapCount
                        ' Dividing by 1000 matches the seconds axis: 83456 becomes 83.456, shown
                        ' with three decimals.
                        .Value(i, L - 1) = C.LapTime(L) / 1000.0#
                    Next L
                    i += 1
                End If
            Next
            .CloseData(COD.Values)
            .SerLegBox = True
            ' Turning ForceZero off lets the axis start near the fastest lap, so small differences
            ' between laps stay visible.
            .AxisY.ForceZero = False
            .AxisY.AdjustScale()
        End With
        '
        With Chart2
            .Border = False
            .Gallery = Gallery.Bar
            .InsideColor = MainForm.BackColor
            .Titles(0).Text = "Best/Average/Worst Lap Time"
            .AxisX.Title.Text = "Driver"
            .AxisY.Title.Text = "Time (seconds)"
            .AxisY.LabelsFormat.Decimals = 3
            .PointLabels = LabelsCheckBox.Checked
            .PointLabelColor = MainForm.LapLabel.ForeColor
            .ClearData(ClearDataFlag.AllData)
            ' The roles are reversed here: three series (best, average and worst) and one point
            ' per car, so the bars are grouped by driver.
            .OpenData(COD.Values, 3, seriesCount)
            i = 0
            For Each C In Race.RaceOrder
                If C.LapCount > 0 Then
                    ' Legend labels each X-axis point with a driver, while SerLeg below names the
                    ' three series.
                    .Legend(i) = C.Driver
                    .Value(0, i) = C.BestLapTime / 1000.0#
                    .Value(1, i) = C.AveLapTime / 1000.0#
                    .Value(2, i) = C.WorstLapTime / 1000.0#
                    i += 1
                End If
            Next
            .CloseData(COD.Values)
            .SerLeg(0) = "Best"
            .SerLeg(1) = "Average"
            .SerLeg(2) = "Worst"
            .SerLegBox = True
            .AxisY.ForceZero = True
            .AxisY.AdjustScale()
        End With
        'Race difference
        With Chart3
            .Border = False
            .Gallery = Gallery.Lines
            .InsideColor = MainForm.BackColor
            .Titles(0).Text = "Race Difference"
            .AxisX.Title.Text = "Lap Number"
            .AxisY.Title.Text = "Time (seconds)"
            .AxisY.LabelsFormat.Decimals = 3
            .LineStyle = Drawing2D.DashStyle.Dash
            .LineWidth = 2
            .PointLabels = LabelsCheckBox.Checked
            .PointLabelColor = MainForm.LapLabel.ForeColor
            .ClearData(ClearDataFlag.AllData)
            .OpenData(COD.Values, seriesCount, maxLaps)
            i = 0
            For Each C In Race.RaceOrder
                If C.LapCount > 0 Then
                    .SerLeg(i) = C.Driver
                    .Series(i).Color = C.Colour
                    For L = 1 To C.LapCount
                        ' ts becomes the earliest LapEnd(L) among cars that completed lap L. Zero
                        ' means not yet set, so the first such car seeds it and Math.Min folds in
                        ' the rest.
                        ts = 0
                        For Each C2 In Race.RaceOrder
                            If C2.LapCount >= L Then
                                If ts = 0 Then
                                    ts = C2.LapEnd(L)
                                Else
                                    ts = Math.Min(ts, C2.LapEnd(L))
                                End If
                            End If
                        Next
                        ' This is the gap behind the leader at the end of lap L. If LapEnd(3) is
                        ' 185000 for the leader and 187500 for this car, the point is 2.5. The
                        ' leader's own point is 0.
                        .Value(i, L - 1) = (C.LapEnd(L) - ts) / 1000.0#
                    Next L
                    i += 1
                End If
            Next
            .CloseData(COD.Values)
            .SerLegBox = True
            .AxisY.ForceZero = True
            .AxisY.AdjustScale()
        End With
        'Fuel
        With Chart4
            .Border = False
            .Gallery = Gallery.Lines
            .InsideColor = MainForm.BackColor
            .Titles(0).Text = "Fuel Usage"
            .AxisX.Title.Text = "Lap Number"
            .AxisY.Title.Text = "Fuel Used (litres)"
            .AxisY.LabelsFormat.Decimals = 3
            .PointLabels = LabelsCheckBox.Checked
            .PointLabelColor = MainForm.LapLabel.ForeColor
            .LineStyle = Drawing2D.DashStyle.Dash
            .LineWidth = 2
            .ClearData(ClearDataFlag.AllData)
            .OpenData(COD.Values, seriesCount, maxLaps)
            i = 0
            For Each C In Race.RaceOrder
                If C.LapCount > 0 Then
                    .SerLeg(i) = C.Driver
                    .Series(i).Color = C.Colour
                    For L = 1 To C.LapCount
                        ' Fuel values are plotted as stored, without scaling.
                        .Value(i, L - 1) = C.LapFuel(L)
                    Next L
                    i += 1
                End If
            Next
            .CloseData(COD.Values)
            .SerLegBox = True
            .AxisY.ForceZero = True
            .AxisY.AdjustScale()
        End With
    End Sub
    ''' <summary>
    ''' Runs on every Show or Hide, including when FormClosing hides the form.
    ''' </summary>
    Private Sub Results_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Me.ReDraw()
    End Sub
    Private Sub Results_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A minimized form's client area is collapsed, so the subtractions in ReDraw would give
        ' negative sizes.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        Me.ReDraw()
    End Sub
    Private Sub ReDraw()
        ' Leaves 25-pixel margins on the left and right, 10 above the tab control and 25 below it.
        TabControl.Width = Me.ClientRectangle.Width - 50
        TabControl.Height = Me.ClientRectangle.Height - 35
        TabControl.Left = 25
        TabControl.Top = 10
        LabelsCheckBox.Top = 10
        ' Aligns the checkbox to the tab control's right edge, on the same top line as the tab
        ' headers.
        LabelsCheckBox.Left = TabControl.Right - LabelsCheckBox.Width
    End Sub
    Private Sub LabelsCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelsCheckBox.CheckedChanged
        ' Only the label setting changes. The chart data is not rebuilt.
        Chart1.PointLabels = LabelsCheckBox.Checked
        Chart2.PointLabels = LabelsCheckBox.Checked
        Chart3.PointLabels = LabelsCheckBox.Checked
        Chart4.PointLabels = LabelsCheckBox.Checked
    End Sub
End Class
