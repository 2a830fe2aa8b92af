' Shows the stored results for one track from a Jet database, using one connection that is opened
' at load and closed when the form closes. Choosing a track in the list rebuilds a tree that
' groups that track's results by race date and time, by driver and by car. Selecting a tree node
' fills the grid with the matching results, and each grid row is tagged with its ResultID. The
' four charts are then drawn from the Lap rows of the grid's checked rows: lap and pit times,
' max/average/min lap time per result, lap end times, and fuel level against fuel used per lap.
' Ticking a check box or toggling point labels requeries and redraws all four charts, while
' changing the grid selection only restyles existing lines.
Imports System.Data.OleDb
Imports ZedGraph

Partial Public Class ResultHistory
    ''' <summary>
    ''' The single connection that every query in the form uses; it stays open from Load until
    ''' FormClosed.
    ''' </summary>
    Dim conn As OleDbConnection
    Dim trackAdapter As OleDbDataAdapter
    Dim trackTable As DataTable
    ''' <summary>
    ''' Root nodes of the three tree branches, kept so RefreshGrid can tell which branch a selected
    ''' node belongs to by comparing root indexes.
    ''' </summary>
    Dim rRoot, dRoot, cRoot As TreeNode

    Private Sub ResultHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim images As New ImageList

        ' The database path comes from the DBFile setting and is opened through the Jet OLE DB
        ' provider.
        conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MySettings.DBFile)
        conn.Open()
        ' Track binding happens only when the connection reports Open; RefreshTree and GetLaps
        ' make the same check before they query.
        If conn.State = ConnectionState.Open Then

            ' Get a dataadapter and datatable from which to draw our track data
            trackAdapter = New OleDbDataAdapter("SELECT * FROM TRACK", conn)
            trackTable = New DataTable()
            trackAdapter.Fill(trackTable)

            ' Binding the list through TrackSource makes the list's selection set
            ' TrackSource.Current, whose ID column filters every result query, and its
            ' CurrentChanged event rebuilds the tree.
            TrackSource.DataSource = trackTable
            TrackSource.DataMember = trackTable.TableName

            TrackList.DataSource = TrackSource
            TrackList.DisplayMember = "NAME"
        End If

        ' The order of these adds fixes the image indexes the tree uses: 0 for root folders, 1 for
        ' dates, 2 for race times, 3 for drivers and 4 for cars. The MouseDown handler relies on
        ' index 2 to recognise race nodes.
        images.Images.Add("F", My.Resources.Folder)
        images.Images.Add("X", My.Resources.Calendar)
        images.Images.Add("R", My.Resources.Race)
        images.Images.Add("D", My.Resources.Driver)
        images.Images.Add("C", My.Resources.Car)

        ResultTree.ImageList = images

        ' The grid is still empty here, so this draws the four charts blank, with only their
        ' titles and axes set up.
        RefreshGraphs()
    End Sub

    Private Sub ResultHistory_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases what Load created; the connection opened in Load is closed only here.
        trackTable.Dispose()
        trackAdapter.Dispose()
        conn.Close()
        conn.Dispose()
    End Sub

    Private Sub TrackSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackSource.CurrentChanged
        ' Every change of track rebuilds the whole tree from the database for the new TrackID.
        RefreshTree()
    End Sub

    Private Sub ResultTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles ResultTree.AfterSelect
        ' Every node selection, including roots and date nodes, goes through RefreshGrid, which
        ' uses the node's depth and Tag to decide what to show.
        RefreshGrid()
    End Sub

    Private Sub RefreshTree()
        ' One command serves all three queries; the TrackID parameter added once is reused by the
        ' driver and car queries, each of which also has a single placeholder.
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader
        Dim dateNode, idNode As TreeNode

        If conn.State = ConnectionState.Open Then
            ' Roots are re-added on every call, so rRoot, dRoot and cRoot always refer to the
            ' current tree's nodes, at indexes 0, 1 and 2.
            ResultTree.Nodes.Clear()

            rRoot = ResultTree.Nodes.Add("rRoot", "By Race", 0, 0)
            dRoot = ResultTree.Nodes.Add("dRoot", "By Driver", 0, 0)
            cRoot = ResultTree.Nodes.Add("cRoot", "By Car", 0, 0)

            ' load data
            cmd.CommandTimeout = 60 ' allow plenty of time for big files
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text

            ' DISTINCT on the full date and time gives one row per race start; several results
            ' that share a timestamp make a single race node.
            cmd.CommandText = "SELECT DISTINCT RaceDate FROM Result WHERE TrackID = ?"
            cmd.Parameters.AddWithValue("?", TrackSource.Current("ID"))
            rdr = cmd.ExecuteReader

            dateNode = Nothing
            ' Consecutive rows with the same short-date text ("d" format) share one date node, and
            ' a change of text starts a new date node under the race root.
            Do While rdr.Read
                ' Are we trying to add another race from the previously added date?
                If Not dateNode Is Nothing Then
                    If dateNode.Text <> Format(rdr(0), "d") Then
                        dateNode = rRoot.Nodes.Add("", Format(rdr(0), "d"), 1, 1)
                    End If
                Else
                    dateNode = rRoot.Nodes.Add("", Format(rdr(0), "d"), 1, 1)
                End If

                ' The race node's text is the long time ("T" format), and its Tag holds the full
                ' date and time. RefreshGrid and the delete handler use that Tag as the start of a
                ' one-second window, and image 2 marks the node as a race.
                idNode = dateNode.Nodes.Add(rdr(0), Format(rdr(0), "T"), 2, 2)
                idNode.Tag = rdr(0)
            Loop

            rdr.Close()

            ' Each driver with at least one result at this track gets one node, keyed and tagged
            ' with Driver.ID and shown with image 3.
            cmd.CommandText = "SELECT DISTINCT Driver.ID, Driver.Name, Result.TrackID FROM (Driver INNER JOIN Result ON Driver.ID = Result.DriverID) WHERE (Result.TrackID = ?)"
            rdr = cmd.ExecuteReader

            Do While rdr.Read
                idNode = dRoot.Nodes.Add(rdr(0), rdr(1), 3, 3)
                idNode.Tag = rdr(0)
            Loop

            rdr.Close()

            ' Same pattern for cars: the node text is the car description, the Tag is Car.ID and
            ' the image is 4.
            cmd.CommandText = "SELECT DISTINCT Car.ID, Car.Description, Result.TrackID FROM (Car INNER JOIN Result ON Car.ID = Result.CarID) WHERE (Result.TrackID = ?)"
            rdr = cmd.ExecuteReader

            Do While rdr.Read
                idNode = cRoot.Nodes.Add(rdr(0), rdr(1), 4, 4)
                idNode.Tag = rdr(0)
            Loop

            rdr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Grid columns: 0 is the include check box, which starts ticked; 1 is the running number used
    ''' as the chart label; then 2 track, 3 race date, 4 lap count, 5 finish position, 6 driver and
    ''' 7 car. Each row's Tag holds its ResultID.
    ''' </summary>
    Private Sub RefreshGrid()
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader
        Dim row As Integer
        Dim trackString, resultString As String

        ' The grid and Graph1 are cleared first. A root node therefore leaves an empty grid and a
        ' blank Graph1, while a date node also leads to blank redraws of the other charts.
        ResultGrid.Rows.Clear()
        Graph1.GraphPane.CurveList.Clear()
        Graph1.Refresh()

        cmd.CommandTimeout = 60 ' allow plenty of time for big files
        cmd.Connection = conn
        cmd.CommandType = CommandType.Text

        ' The text ends in "AND " so that each branch appends exactly one condition before the
        ' ORDER BY in resultString. Reader columns are 0 track, 1 race date, 2 finish position, 3
        ' driver, 4 car and 5 ResultID.
        trackString = "SELECT Track.Name AS Track, Result.RaceDate, Result.FinishPosition, Driver.Name AS Driver, Car.Description, " & _
                      "Result.ResultID FROM (((Result INNER JOIN Car ON Result.CarID = Car.ID) INNER JOIN Driver ON Result.DriverID = Driver.ID) INNER JOIN Track ON " & _
                      "Result.TrackID = Track.ID) WHERE Result.TrackID = ? " & _
                      "AND "
        ' OleDb parameters are positional: TrackID fills the first placeholder, and each branch
        ' adds its own parameters after it, in placeholder order.
        cmd.Parameters.AddWithValue("?", TrackSource.Current("ID"))

        resultString = " ORDER BY Result.RaceDate, Result.FinishPosition"

        ' A root node has no parent, so nothing is queried for it and the charts are not redrawn.
        If ResultTree.SelectedNode.Parent IsNot Nothing Then

            ' Climbs to a root node. A race node sits two levels down (root, date, race) and
            ' driver and car nodes sit one level down, so p ends at a root in every case.
            Dim p As TreeNode = ResultTree.SelectedNode.Parent
            If p.Parent IsNot Nothing Then
                p = p.Parent
            End If

            ' Roots sit at indexes 0, 1 and 2 in the order RefreshTree adds them, so comparing
            ' indexes picks the branch.
            Select Case p.Index
                Case rRoot.Index

                    ' Date nodes under the race root have no Tag, so only a race-time node runs
                    ' this query.
                    If ResultTree.SelectedNode.Tag IsNot Nothing Then
                        cmd.CommandText = trackString & _
                                            "Result.RaceDate BETWEEN ? AND ?" & _
                                            resultString
                        ' The window runs from the race timestamp to one second later, inclusive;
                        ' for a Tag of 14:30:00 it matches RaceDate values from 14:30:00 to
                        ' 14:30:01.
                        cmd.Parameters.Add("?", OleDbType.Date).Value = CDate(ResultTree.SelectedNode.Tag)
                        cmd.Parameters.Add("?", OleDbType.Date).Value = DateAdd(DateInterval.Second, 1, ResultTree.SelectedNode.Tag)

                        rdr = cmd.ExecuteReader
                        Do While rdr.Read
                            row = ResultGrid.Rows.Add
                            ResultGrid.Rows(row).Cells(0).Value = True
                            ' Rows.Count right after the Add is this row's 1-based position, for
                            ' example 3 for the third result, and it becomes that result's label
                            ' in every chart.
                            ResultGrid.Rows(row).Cells(1).Value = ResultGrid.Rows.Count
                            ResultGrid.Rows(row).Cells(2).Value = rdr(0)
                            ResultGrid.Rows(row).Cells(3).Value = rdr(1)
                            ' GetLaps runs its own COUNT query for each row while this reader is
                            ' still open on the same connection.
                            ResultGrid.Rows(row).Cells(4).Value = GetLaps(rdr(5))
                            ResultGrid.Rows(row).Cells(5).Value = rdr(2)
                            ResultGrid.Rows(row).Cells(6).Value = rdr(3)
                            ResultGrid.Rows(row).Cells(7).Value = rdr(4)
                            ' The Tag carries the ResultID so the chart code can fetch this
                            ' result's Lap rows and SelectionChanged can match curves to rows.
                            ResultGrid.Rows(row).Tag = rdr(5)
                        Loop
                        rdr.Close()
                    End If

                Case dRoot.Index

                    ' A driver node's Tag is Driver.ID, so this lists every result of that driver
                    ' at this track, by race date and then by finish position.
                    cmd.CommandText = trackString & _
                                        "Result.DriverID = ?" & _
                                        resultString
                    cmd.Parameters.AddWithValue("?", ResultTree.SelectedNode.Tag)

                    rdr = cmd.ExecuteReader
                    Do While rdr.Read
                        row = ResultGrid.Rows.Add
                        ResultGrid.Rows(row).Cells(0).Value = True
                        ResultGrid.Rows(row).Cells(1).Value = ResultGrid.Rows.Count
                        ResultGrid.Rows(row).Cells(2).Value = rdr(0)
                        ResultGrid.Rows(row).Cells(3).Value = rdr(1)
                        ResultGrid.Rows(row).Cells(4).Value = GetLaps(rdr(5))
                        ResultGrid.Rows(row).Cells(5).Value = rdr(2)
                        ResultGrid.Rows(row).Cells(6).Value = rdr(3)
                        ResultGrid.Rows(row).Cells(7).Value = rdr(4)
                        ResultGrid.Rows(row).Tag = rdr(5)
                    Loop
                    rdr.Close()

                Case cRoot.Index

                    ' Car variant of the same query; the node's Tag is Car.ID.
                    cmd.CommandText = trackString & _
                    "Result.CarID = ?" & _
                    resultString
                    cmd.Parameters.AddWithValue("?", ResultTree.SelectedNode.Tag)

                    rdr = cmd.ExecuteReader
                    Do While rdr.Read
                        row = ResultGrid.Rows.Add
                        ResultGrid.Rows(row).Cells(0).Value = True
                        ResultGrid.Rows(row).Cells(1).Value = ResultGrid.Rows.Count
                        ResultGrid.Rows(row).Cells(2).Value = rdr(0)
                        ResultGrid.Rows(row).Cells(3).Value = rdr(1)
                        ResultGrid.Rows(row).Cells(4).Value = GetLaps(rdr(5))
                        ResultGrid.Rows(row).Cells(5).Value = rdr(2)
                        ResultGrid.Rows(row).Cells(6).Value = rdr(3)
                        ResultGrid.Rows(row).Cells(7).Value = rdr(4)
                        ResultGrid.Rows(row).Tag = rdr(5)
                    Loop
                    rdr.Close()

            End Select
            ' update the graphs
            RefreshGraphs()
        End If

        cmd.Dispose()
    End Sub

    Private Sub RefreshGraphs()
        ' The saved cursor is restored afterwards, and the wait cursor shows while the Lap queries
        ' run.
        Dim cp As Cursor = Cursor.Current

        Cursor.Current = Cursors.WaitCursor

        ' The draw order matters: DrawGraph3 copies Graph2's axis labels and DrawGraph4 copies
        ' Graph1's, so Graph1 and Graph2 must be built first.
        DrawGraph1()
        DrawGraph2()
        DrawGraph3()
        DrawGraph4()

        Cursor.Current = cp
    End Sub

    ''' <summary>
    ''' Plots lap time as a line and pit time as a stacked bar for each lap of every checked row,
    ''' with one color per result.
    ''' </summary>
    Private Sub DrawGraph1()
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader
        Dim myCurve As LineItem
        Dim myBar As BarItem
        Dim list As New PointPairList
        Dim list2 As New PointPairList
        Dim row As Integer
        Dim curveColor As Color
        Dim colorsymbolRot As New ColorSymbolRotator
        Dim maxLaps As Integer = 0
        Dim xStrings() As String

        ' Clear the current curve from the graph
        Graph1.GraphPane.CurveList.Clear()
        ' Clearing GraphObjList also removes the point labels from the previous draw, which would
        ' otherwise pile up.
        Graph1.GraphPane.GraphObjList.Clear()

        ' Configure graph
        Graph1.GraphPane.Title.Text = "Lap Times"
        Graph1.GraphPane.XAxis.Title.Text = "Lap number"
        Graph1.GraphPane.XAxis.Type = AxisType.Text
        Graph1.GraphPane.XAxis.MajorTic.IsBetweenLabels = True
        Graph1.GraphPane.YAxis.Title.Text = "Lap & pit time (seconds)"
        Graph1.GraphPane.YAxis.Scale.Min = 0
        Graph1.GraphPane.IsFontsScaled = False
        Graph1.GraphPane.YAxis.MajorGrid.IsVisible = True

        ' Stack places the pit-time bars of all results at the same lap on top of one another.
        Graph1.GraphPane.BarSettings.Type = BarType.Stack


        ' Find the maximum number of laps that were completed
        For row = 0 To ResultGrid.Rows.Count - 1
            ' Only checked rows count. Cell 4 holds the lap count that GetLaps produced.
            If ResultGrid.Rows(row).Cells(0).Value Then
                maxLaps = Math.Max(maxLaps, ResultGrid.Rows(row).Cells(4).Value)
            End If
        Next row


        ' Builds the labels "1" to maxLaps, so maxLaps 3 gives "1", "2", "3". With no checked
        ' rows, maxLaps is 0 and ReDim to -1 gives an empty array.
        ReDim xStrings(maxLaps - 1)
        For row = 1 To maxLaps
            xStrings(row - 1) = row
        Next
        Graph1.GraphPane.XAxis.Scale.TextLabels = xStrings

        If ResultGrid.Rows.Count > 0 Then
            For row = 0 To ResultGrid.Rows.Count - 1
                If ResultGrid.Rows(row).Cells(0).Value Then

                    ' Fresh lists are made for each result so every curve gets only its own laps.
                    list = New PointPairList
                    list2 = New PointPairList

                    cmd.CommandTimeout = 60 ' allow plenty of time for big files
                    cmd.Connection = conn
                    cmd.CommandType = CommandType.Text

                    cmd.CommandText = "SELECT * FROM Lap WHERE ResultID = ? ORDER BY LapNumber"
                    ' The parameters are cleared because the same command is reused for every row.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("?", ResultGrid.Rows(row).Tag)
                    rdr = cmd.ExecuteReader
                    Do While rdr.Read
                        ' The values are divided by 1000 to match the seconds in the axis title;
                        ' for example 61250 becomes 61.25.
                        list.Add(rdr("LapNumber"), rdr("LapTime") / 1000)
                        list2.Add(rdr("LapNumber"), rdr("PitTime") / 1000)
                    Loop
                    rdr.Close()

                    ' ColorSymbolRotator hands out the next color in its sequence, so results take
                    ' colors in grid order, and each result's bars share its line color.
                    curveColor = colorsymbolRot.NextColor
                    ' The legend name is the grid's running number from Cells(1).
                    myCurve = Graph1.GraphPane.AddCurve(ResultGrid.Rows(row).Cells(1).Value, list, curveColor)
                    myCurve.Symbol.Fill = New Fill(curveColor, Color.White, 45.0F)

                    ' The grid's selected row gets a width-3 line, the same rule that
                    ' SelectionChanged applies later without a redraw.
                    If ResultGrid.SelectedRows.Count > 0 AndAlso ResultGrid.SelectedRows(0).Tag = ResultGrid.Rows(row).Tag Then
                        myCurve.Line.Width = 3
                    Else
                        myCurve.Line.Width = 1
                    End If

                    ' The Tag carries the ResultID so SelectionChanged can find this curve again.
                    myCurve.Tag = ResultGrid.Rows(row).Tag

                    myBar = Graph1.GraphPane.AddBar(ResultGrid.Rows(row).Cells(1).Value, list2, curveColor)
                    myBar.Bar.Fill = New Fill(curveColor, Color.White, curveColor, 90.0F)

                    ' Point labels are added as graph objects for both the line points and the bar
                    ' points.
                    If PointLabels.Checked Then
                        AddCurveLabels(Graph1.GraphPane, myCurve)
                        AddBarLabels(Graph1.GraphPane, myBar)
                    End If

                End If
            Next row
        End If

        ' AxisChange recomputes the scales for the new data before the control repaints.
        Graph1.AxisChange()
        Graph1.Refresh()
    End Sub

    ''' <summary>
    ''' For each checked result, reads its laps and plots a max/min bar and an average point. Then
    ''' adds bands for the overall maximum and minimum and a dotted line for the overall average
    ''' across all checked results.
    ''' </summary>
    Private Sub DrawGraph2()
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader
        Dim maxList, avgList As New PointPairList
        Dim row, cnt, lapCount, totalLaps As Integer
        Dim bandHeight, avgLap, ovrLap As Decimal
        Dim totalMax, totalMin, tmpMax, tmpMin, tmpTime, totalTime As Long
        Dim xStrings() As String
        Dim myHiLowCurve As HiLowBarItem
        Dim myCurve As LineItem
        Dim bar As BoxObj
        Dim bandLabel As TextObj
        Dim avgLine As LineObj
        Dim avgLabel As TextObj


        ' Clear the plot area
        Graph2.GraphPane.CurveList.Clear()
        Graph2.GraphPane.GraphObjList.Clear()

        ' Configure graph
        Graph2.GraphPane.Title.Text = "Maximum/Average/Minimum Lap Times"
        Graph2.GraphPane.XAxis.Title.Text = "Result"
        Graph2.GraphPane.YAxis.Title.Text = "Lap time (seconds)"
        Graph2.GraphPane.YAxis.Scale.Min = 0
        Graph2.GraphPane.IsFontsScaled = False
        Graph2.GraphPane.YAxis.MajorGrid.IsVisible = True

        Graph2.GraphPane.XAxis.MajorTic.IsBetweenLabels = True
        Graph2.GraphPane.XAxis.Type = AxisType.Text

        Graph2.GraphPane.BarSettings.Type = BarType.Cluster

        ' Build labels
        cnt = 0
        ' Two passes over the grid: the first counts checked rows to size xStrings and the second
        ' fills it with their running numbers. For example, rows 1 to 4 with row 2 unchecked give
        ' the labels "1", "3", "4".
        For row = 0 To ResultGrid.Rows.Count - 1
            If ResultGrid.Rows(row).Cells(0).Value Then
                cnt += 1
            End If
        Next row
        ReDim xStrings(cnt - 1)
        cnt = 0
        For row = 0 To ResultGrid.Rows.Count - 1
            If ResultGrid.Rows(row).Cells(0).Value Then
                xStrings(cnt) = ResultGrid.Rows(row).Cells(1).Value
                cnt += 1
            End If
        Next row
        Graph2.GraphPane.XAxis.Scale.TextLabels = xStrings

        If ResultGrid.Rows.Count > 0 Then

            ' Totals build up across the checked results; a totalMin of 0 means no positive lap
            ' time has been seen yet.
            totalMax = 0
            totalMin = 0
            totalTime = 0
            totalLaps = 0
            cnt = 0

            For row = 0 To ResultGrid.Rows.Count - 1

                If ResultGrid.Rows(row).Cells(0).Value Then

                    cnt += 1

                    cmd.CommandTimeout = 60 ' allow plenty of time for big files
                    cmd.Connection = conn
                    cmd.CommandType = CommandType.Text

                    cmd.CommandText = "SELECT * FROM Lap WHERE ResultID = ? ORDER BY LapNumber"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("?", ResultGrid.Rows(row).Tag)

                    tmpMax = 0
                    tmpTime = 0
                    tmpMin = 0
                    lapCount = 0

                    rdr = cmd.ExecuteReader

                    Do While rdr.Read

                        lapCount += 1
                        ' tmpMax takes every lap, but tmpMin takes only positive times and uses 0
                        ' to mean unset. Laps of 0, 62000 and 60500 therefore give a max of 62000
                        ' and a min of 60500.
                        tmpMax = Math.Max(tmpMax, rdr("LapTime"))

                        If rdr("LapTime") > 0 Then
                            If tmpMin = 0 Then
                                tmpMin = rdr("LapTime")
                            Else
                                tmpMin = Math.Min(tmpMin, rdr("LapTime"))
                            End If
                        End If
                        ' The sum includes zero-time laps, so in that example the average is (0 +
                        ' 62000 + 60500) / 3, about 40833.
                        tmpTime += rdr("LapTime")

                    Loop
                    rdr.Close()

                    ' Guards the division for a result with no Lap rows; its average is then 0.
                    If lapCount > 0 Then
                        avgLap = tmpTime / lapCount
                    Else
                        avgLap = 0
                    End If

                    ' A hi-low point: X is the running number, Y the maximum and Z the minimum,
                    ' all in seconds.
                    maxList.Add(ResultGrid.Rows(row).Cells(1).Value, tmpMax / 1000, tmpMin / 1000)
                    avgList.Add(ResultGrid.Rows(row).Cells(1).Value, avgLap / 1000)

                    ' The overall minimum again skips results whose own minimum stayed 0.
                    totalMax = Math.Max(totalMax, tmpMax)

                    If tmpMin > 0 Then
                        If totalMin = 0 Then
                            totalMin = tmpMin
                        Else
                            totalMin = Math.Min(totalMin, tmpMin)
                        End If
                    End If

                    ' Total time and lap count are summed so that the overall average below is
                    ' weighted by laps rather than being an average of the per-result averages.
                    totalTime += tmpTime
                    totalLaps += lapCount

                End If

            Next row

            ' Add Max/Min curve
            myHiLowCurve = Graph2.GraphPane.AddHiLowBar("Max / Min", maxList, Color.Red)
            myHiLowCurve.Bar.Fill = New Fill(Color.FromArgb(255, 64, 64), Color.White, Color.FromArgb(64, 64, 255), 90.0F)

            ' Add Average curve
            myCurve = Graph2.GraphPane.AddCurve("Average", avgList, Color.Green)
            ' The line is hidden so the averages show as symbols only.
            myCurve.Line.IsVisible = False
            myCurve.Symbol.Fill = New Fill(Color.Green, Color.White, 45.0F)

            If PointLabels.Checked Then
                AddCurveLabels(Graph2.GraphPane, myCurve)
            End If

            ' The band height is one tenth of the overall spread in seconds; a max of 65000 and a
            ' min of 58000 give (65 - 58) / 10 = 0.7.
            bandHeight = ((totalMax / 1000) - (totalMin / 1000)) / 10

            If totalMax > 0 Then
                ' X runs as a fraction of the chart width (0 to 1) and Y in scale units. The
                ' band's top edge sits at the overall maximum and it extends bandHeight downward.
                bar = New BoxObj(0, totalMax / 1000, 1, bandHeight, Color.Empty, Color.FromArgb(255, 128, 128))
                bar.Location.CoordinateFrame = CoordType.XChartFractionYScale
                bar.Location.AlignH = AlignH.Left
                bar.Location.AlignV = AlignV.Top
                bar.Fill = New Fill(Color.FromArgb(255, 128, 128), Color.White, 90.0F)
                bar.ZOrder = ZOrder.F_BehindGrid
                Graph2.GraphPane.GraphObjList.Add(bar)

                ' This label is bottom-aligned at totalMax, so its text sits just above the
                ' maximum band's top edge.
                bandLabel = New TextObj("Overall Maximum", 0, totalMax / 1000)
                bandLabel.Location.CoordinateFrame = CoordType.XChartFractionYScale
                bandLabel.ZOrder = ZOrder.A_InFront
                bandLabel.FontSpec.FontColor = Color.Red
                bandLabel.Location.AlignV = AlignV.Bottom
                bandLabel.Location.AlignH = AlignH.Left
                bandLabel.FontSpec.Border.IsVisible = False
                bandLabel.FontSpec.Fill.IsVisible = False
                Graph2.GraphPane.GraphObjList.Add(bandLabel)
            End If

            If totalMin > 0 Then
                ' The top edge is at totalMin + bandHeight with the same height, so this band
                ' covers the overall minimum up to one band above it.
                bar = New BoxObj(0, (totalMin / 1000) + bandHeight, 1, bandHeight, Color.Empty, Color.FromArgb(128, 128, 255))
                bar.Location.CoordinateFrame = CoordType.XChartFractionYScale
                bar.Location.AlignH = AlignH.Left
                bar.Location.AlignV = AlignV.Top
                bar.Fill = New Fill(Color.FromArgb(128, 128, 255), Color.White, 270.0F)
                bar.ZOrder = ZOrder.F_BehindGrid
                Graph2.GraphPane.GraphObjList.Add(bar)

                ' This label is top-aligned at totalMin, so its text hangs just below the overall
                ' minimum.
                bandLabel = New TextObj("Overall Minimum", 0, totalMin / 1000)
                bandLabel.Location.CoordinateFrame = CoordType.XChartFractionYScale
                bandLabel.ZOrder = ZOrder.A_InFront
                bandLabel.FontSpec.FontColor = Color.Blue
                bandLabel.Location.AlignV = AlignV.Top
                bandLabel.Location.AlignH = AlignH.Left
                bandLabel.FontSpec.Border.IsVisible = False
                bandLabel.FontSpec.Fill.IsVisible = False
                Graph2.GraphPane.GraphObjList.Add(bandLabel)
            End If

            If totalLaps > 0 Then
                ' Example: 10 laps totalling 600000 and 5 laps totalling 330000 give 930000 / 15 =
                ' 62000, which is 62 s. Averaging the two per-result averages (60 and 66) would
                ' give 63 instead.
                ovrLap = totalTime / totalLaps
            Else
                ovrLap = 0
            End If

            If ovrLap > 0 Then

                ' The line spans the full chart width, from X fraction 0 to 1, at the overall
                ' average.
                avgLine = New LineObj(Color.Green, 0, ovrLap / 1000, 1, ovrLap / 1000)
                avgLine.Location.CoordinateFrame = CoordType.XChartFractionYScale
                avgLine.ZOrder = ZOrder.A_InFront
                avgLine.Line.Width = 2
                avgLine.Line.Style = Drawing2D.DashStyle.Dot
                Graph2.GraphPane.GraphObjList.Add(avgLine)

                avgLabel = New TextObj("Overall Average", 0, ovrLap / 1000)
                avgLabel.Location.CoordinateFrame = CoordType.XChartFractionYScale
                avgLabel.ZOrder = ZOrder.A_InFront
                avgLabel.FontSpec.FontColor = Color.Green
                avgLabel.Location.AlignV = AlignV.Bottom
                avgLabel.Location.AlignH = AlignH.Left
                avgLabel.FontSpec.Border.IsVisible = False
                avgLabel.FontSpec.Fill.IsVisible = False
                Graph2.GraphPane.GraphObjList.Add(avgLabel)

            End If

        End If

        Graph2.AxisChange()
        Graph2.Refresh()
    End Sub

    ''' <summary>
    ''' Draws one horizontal bar series per lap number. Each series has a bar for every checked
    ''' result, reaching that result's LapEnd for that lap in seconds.
    ''' </summary>
    Private Sub DrawGraph3()
        Dim cmd As New OleDbCommand
        Dim myCurve As BarItem
        Dim row As Integer
        Dim maxLaps As Integer = 0
        Dim barColor As Color
        Dim colorsymbolRot As New ColorSymbolRotator
        Dim list As PointPairList
        Dim cnt, lap As Integer
        Dim lapTime As Long

        ' Clear the current curve from the graph
        Graph3.GraphPane.CurveList.Clear()
        Graph3.GraphPane.GraphObjList.Clear()

        ' Configure graph
        Graph3.GraphPane.Title.Text = "Race Times"
        Graph3.GraphPane.XAxis.Title.Text = "Total Time (seconds)"
        Graph3.GraphPane.XAxis.Scale.Min = 0
        Graph3.GraphPane.XAxis.Scale.MajorStep = 10
        Graph3.GraphPane.XAxis.Scale.MinorStep = 5
        Graph3.GraphPane.YAxis.Title.Text = "Result"

        Graph3.GraphPane.IsFontsScaled = False
        Graph3.GraphPane.XAxis.MajorGrid.IsVisible = True
        Graph3.GraphPane.YAxis.Type = AxisType.Text

        ' Base Y makes the bars horizontal, so values run along X and result positions along Y.
        ' Overlay draws each lap's series over the earlier laps' bars at the same position.
        Graph3.GraphPane.BarSettings.Base = BarBase.Y
        Graph3.GraphPane.BarSettings.Type = BarType.Overlay

        ' Reuses the labels that Graph2 has just built. cnt below numbers the checked rows 1, 2, 3
        ' and so on in the same grid order, so bar positions line up with those labels.
        Graph3.GraphPane.YAxis.Scale.TextLabels = Graph2.GraphPane.XAxis.Scale.TextLabels
        Graph3.GraphPane.YAxis.MajorTic.IsBetweenLabels = True

        ' Find the maximum number of laps that were completed
        For row = 0 To ResultGrid.Rows.Count - 1
            If ResultGrid.Rows(row).Cells(0).Value Then
                maxLaps = Math.Max(maxLaps, ResultGrid.Rows(row).Cells(4).Value)
            End If
        Next row

        cmd.CommandTimeout = 60 ' allow plenty of time for big files
        cmd.Connection = conn
        cmd.CommandType = CommandType.Text

        ' plot the curves
        For lap = 1 To maxLaps

            list = New PointPairList

            ' Each lap number gets its own color, shared by every result's bar for that lap.
            barColor = colorsymbolRot.NextColor

            cnt = 0
            For row = 0 To ResultGrid.Rows.Count - 1

                If ResultGrid.Rows(row).Cells(0).Value Then

                    cnt += 1

                    ' One scalar query runs per lap per checked result; for example, 30 laps and 4
                    ' results run 120 queries.
                    cmd.CommandText = "SELECT LapEnd FROM Lap WHERE ResultID=?" & _
                                        " AND LapNumber=?"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("?", ResultGrid.Rows(row).Tag)
                    cmd.Parameters.AddWithValue("?", lap)
                    ' When a result has no row for this lap, ExecuteScalar returns Nothing, which
                    ' converts to 0, so that result's bar for the lap has zero length.
                    lapTime = cmd.ExecuteScalar

                    ' X is the time in seconds and Y is the result's 1-based position among the
                    ' checked rows.
                    list.Add(lapTime / 1000, cnt)

                End If

            Next row

            myCurve = Graph3.GraphPane.AddBar("Lap " & lap, list, barColor)
            myCurve.Bar.Fill = New Fill(barColor, Color.White, barColor, 90.0F)
            If PointLabels.Checked Then
                AddBarLabels(Graph3.GraphPane, myCurve)
            End If

        Next lap

        Graph3.AxisChange()
        Graph3.Refresh()
    End Sub

    ''' <summary>
    ''' For each checked result, plots fuel level at lap end on the left axis with solid lines and
    ''' squares, and fuel used per lap on the right axis with dotted lines and circles. Both curves
    ''' carry the result's ResultID as their Tag.
    ''' </summary>
    Private Sub DrawGraph4()
        Dim cmd As New OleDbCommand
        Dim rdr As OleDbDataReader
        Dim myCurve, myCurve2 As LineItem
        Dim row As Integer
        Dim curveColor As Color
        Dim colorsymbolRot As New ColorSymbolRotator
        Dim list As New PointPairList
        Dim list2 As New PointPairList
        Dim y2Increments As Decimal

        ' Clear the current curve from the graph
        Graph4.GraphPane.CurveList.Clear()
        Graph4.GraphPane.GraphObjList.Clear()

        ' Configure graph
        Graph4.GraphPane.Title.Text = "Fuel Usage"
        Graph4.GraphPane.XAxis.Title.Text = "Lap number"
        Graph4.GraphPane.XAxis.Type = AxisType.Text
        Graph4.GraphPane.XAxis.MajorTic.IsBetweenLabels = True
        Graph4.GraphPane.YAxis.Title.Text = "Fuel Level (solid lines)"
        Graph4.GraphPane.YAxis.Scale.Min = 0
        Graph4.GraphPane.Y2Axis.Scale.Min = 0
        Graph4.GraphPane.Y2Axis.Title.Text = "Fuel Usage (dotted lines)"
        Graph4.GraphPane.Y2Axis.IsVisible = True

        Graph4.GraphPane.IsFontsScaled = False
        Graph4.GraphPane.YAxis.MajorGrid.IsVisible = True
        Graph4.GraphPane.Y2Axis.MajorGrid.IsVisible = True

        ' IsOpposite false keeps each axis's tics on its own side, so neither scale marks the
        ' other's edge.
        Graph4.GraphPane.YAxis.MajorTic.IsOpposite = False
        Graph4.GraphPane.YAxis.MinorTic.IsOpposite = False
        Graph4.GraphPane.Y2Axis.MajorTic.IsOpposite = False
        Graph4.GraphPane.Y2Axis.MinorTic.IsOpposite = False

        ' Uses Graph1's lap labels, which are built earlier in the same RefreshGraphs pass.
        Graph4.GraphPane.XAxis.Scale.TextLabels = Graph1.GraphPane.XAxis.Scale.TextLabels

        ' plot the curves
        If ResultGrid.Rows.Count > 0 Then
            For row = 0 To ResultGrid.Rows.Count - 1
                If ResultGrid.Rows(row).Cells(0).Value Then

                    list = New PointPairList
                    list2 = New PointPairList

                    cmd.CommandTimeout = 60 ' allow plenty of time for big files
                    cmd.Connection = conn
                    cmd.CommandType = CommandType.Text

                    cmd.CommandText = "SELECT * FROM Lap WHERE ResultID = ? ORDER BY LapNumber"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("?", ResultGrid.Rows(row).Tag)
                    rdr = cmd.ExecuteReader
                    Do While rdr.Read
                        ' FuelEnd and LapFuel are plotted as stored, with no unit conversion.
                        list.Add(rdr("LapNumber"), rdr("FuelEnd"))
                        list2.Add(rdr("LapNumber"), rdr("LapFuel"))
                    Loop
                    rdr.Close()

                    curveColor = colorsymbolRot.NextColor
                    myCurve = Graph4.GraphPane.AddCurve(ResultGrid.Rows(row).Cells(1).Value, list, curveColor, SymbolType.Square)
                    myCurve.Symbol.Fill = New Fill(curveColor, Color.White, 45.0F)

                    If ResultGrid.SelectedRows.Count > 0 AndAlso ResultGrid.SelectedRows(0).Tag = ResultGrid.Rows(row).Tag Then
                        myCurve.Line.Width = 3
                    Else
                        myCurve.Line.Width = 1
                    End If

                    myCurve.Tag = ResultGrid.Rows(row).Tag

                    If PointLabels.Checked Then
                        AddCurveLabels(Graph4.GraphPane, myCurve)
                    End If

                    ' This curve uses the same color and legend name as the level curve, so a
                    ' result's two lines pair up visually.
                    myCurve2 = Graph4.GraphPane.AddCurve(ResultGrid.Rows(row).Cells(1).Value, list2, curveColor, SymbolType.Circle)
                    myCurve2.Symbol.Fill = New Fill(curveColor, Color.White, 45.0F)
                    myCurve2.IsY2Axis = True
                    myCurve2.Line.Style = Drawing2D.DashStyle.Dot

                    If ResultGrid.SelectedRows.Count > 0 AndAlso ResultGrid.SelectedRows(0).Tag = ResultGrid.Rows(row).Tag Then
                        myCurve2.Line.Width = 3
                    Else
                        myCurve2.Line.Width = 1
                    End If

                    myCurve2.Tag = ResultGrid.Rows(row).Tag

                    If PointLabels.Checked Then
                        AddCurveLabels(Graph4.GraphPane, myCurve2)
                    End If

                End If

            Next row

        End If

        ' The Y2 scale is reset to automatic so that this draw sizes it from the new data rather
        ' than from the maximum set by the last draw or zoom.
        Graph4.GraphPane.Y2Axis.Scale.MinAuto = True
        Graph4.GraphPane.Y2Axis.Scale.MaxAuto = True

        Graph4.AxisChange()

        ' This is the number of major steps on the left axis; for example, 0 to 100 by 20 gives 5.
        y2Increments = (Graph4.GraphPane.YAxis.Scale.Max - Graph4.GraphPane.YAxis.Scale.Min) / Graph4.GraphPane.YAxis.Scale.MajorStep

        ' Picks a 1-2-5 step that splits the Y2 range into the same number of steps, then sets
        ' Y2's max to exactly that many steps so the right-hand grid lines match the left ones.
        ' For example, a Y2 range of 0 to 3.4 over 5 steps gives a raw step of 0.68, rounded to 1,
        ' so Y2 runs from 0 to 5.
        Graph4.GraphPane.Y2Axis.Scale.MajorStep = CalcStepSize(Graph4.GraphPane.Y2Axis.Scale.Max - Graph4.GraphPane.Y2Axis.Scale.Min, y2Increments)
        Graph4.GraphPane.Y2Axis.Scale.Max = Graph4.GraphPane.Y2Axis.Scale.Min + y2Increments * Graph4.GraphPane.Y2Axis.Scale.MajorStep

        ' A second AxisChange lays the pane out again with the adjusted Y2 step and max.
        Graph4.AxisChange()
        Graph4.Refresh()
    End Sub

    ''' <summary>
    ''' CommitEdit pushes the check box's new state into the cell value first; without it, the
    ''' charts would read the value from before the click.
    ''' </summary>
    Private Sub ResultGrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ResultGrid.CellContentClick
        If e.ColumnIndex = 0 Then
            ResultGrid.CommitEdit(CType(0, DataGridViewDataErrorContexts))
            RefreshGraphs()
        End If
    End Sub

    ''' <summary>
    ''' A double-click on the check box gets the same commit and redraw as a single click.
    ''' </summary>
    Private Sub ResultGrid_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ResultGrid.CellContentDoubleClick
        If e.ColumnIndex = 0 Then
            ResultGrid.CommitEdit(CType(0, DataGridViewDataErrorContexts))
            RefreshGraphs()
        End If
    End Sub

    ''' <summary>
    ''' Restyles existing curves instead of redrawing them. In Graph1 and Graph4, each line curve
    ''' whose Tag matches the selected row's ResultID gets width 3 and every other line gets width
    ''' 1. Bars are skipped through IsLine, and in Graph4 both of a result's fuel curves share its
    ''' Tag, so both thicken.
    ''' </summary>
    Private Sub ResultGrid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultGrid.SelectionChanged
        Dim curve As Integer
        Dim lineCurve As LineItem
        Dim pane As GraphPane
        Dim graphList As Collection
        Dim graph As ZedGraphControl

        graphList = New Collection
        graphList.Add(Graph1)
        graphList.Add(Graph4)

        For Each graph In graphList

            ' The check below also ensures SelectedRows(0) is read only when a row is actually
            ' selected.
            pane = graph.GraphPane

            ' Does this pane have at least one curve, and has a valid row selected?
            If ResultGrid.Rows.Count > 0 AndAlso pane.CurveList.Count > 0 AndAlso ResultGrid.SelectedRows.Count > 0 Then

                ' Change the selected line to a thicker width
                For curve = 0 To pane.CurveList.Count - 1
                    If pane.CurveList(curve).IsLine Then
                        If pane.CurveList(curve).Tag = ResultGrid.SelectedRows(0).Tag Then
                            lineCurve = pane.CurveList(curve)
                            lineCurve.Line.Width = 3
                        Else
                            lineCurve = pane.CurveList(curve)
                            lineCurve.Line.Width = 1
                        End If
                    End If
                Next curve

                graph.Refresh()

            End If
        Next graph
    End Sub

    ''' <summary>
    ''' Counts the Lap rows of one result and returns 0 when the connection isn't open. The grid
    ''' stores this in column 4, and the charts use it to size their lap axes.
    ''' </summary>
    Private Function GetLaps(ByVal resID As Integer) As Integer
        Dim cmd As New OleDbCommand

        If conn.State = ConnectionState.Open Then

            cmd.CommandTimeout = 60 ' allow plenty of time for big files
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "SELECT COUNT(*) FROM Lap WHERE ResultID=?"
            cmd.Parameters.AddWithValue("?", resID)

            Return cmd.ExecuteScalar

        Else
            Return 0
        End If
    End Function

    Private Sub CloseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseBtn.Click
        Close()
    End Sub

    Private Sub PointLabels_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PointLabels.CheckedChanged
        RefreshGraphs()
    End Sub

    Private Sub DeleteRaceMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRaceMenuItem.Click
        Dim cmd As New OleDbCommand

        ' Lap rows are deleted first because they are found through a subquery on Result; deleting
        ' the Result rows first would leave that subquery empty.
        If MsgBox("Are you sure that you want to delete these race results?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            cmd.CommandTimeout = 60 ' allow plenty of time for big files
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "DELETE FROM LAP WHERE ResultID IN (SELECT ResultID FROM Result WHERE TrackID = ?" & _
                                " AND RaceDate " & _
                                "BETWEEN ? AND ?)"
            cmd.Parameters.AddWithValue("?", TrackSource.Current("ID"))
            ' Uses the same one-second window from the race node's Tag as RefreshGrid, limited to
            ' the current track.
            cmd.Parameters.Add("?", OleDbType.Date).Value = CDate(ResultTree.SelectedNode.Tag)
            cmd.Parameters.Add("?", OleDbType.Date).Value = DateAdd(DateInterval.Second, 1, ResultTree.SelectedNode.Tag)
            cmd.ExecuteNonQuery()

            ' The second statement reuses the three parameters already bound, and its placeholders
            ' appear in the same order.
            cmd.CommandText = "DELETE FROM Result WHERE TrackID = ?" & _
                                " AND RaceDate " & _
                                "BETWEEN ? AND ?"
            cmd.ExecuteNonQuery()

            ' Only this node is removed from the tree, without a full RefreshTree; the grid and
            ' charts are then rebuilt for whichever node is selected after the removal.
            ResultTree.SelectedNode.Remove()
            RefreshGrid()
            RefreshGraphs()
        End If
    End Sub

    ''' <summary>
    ''' The menu acts on ResultTree.SelectedNode. Delete is enabled only for race nodes, which
    ''' RefreshTree marks with image index 2.
    ''' </summary>
    Private Sub ResultTree_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ResultTree.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ResultTree.SelectedNode IsNot Nothing Then
                If ResultTree.SelectedNode.SelectedImageIndex = 2 Then
                    DeleteRaceMenuItem.Enabled = True
                Else
                    DeleteRaceMenuItem.Enabled = False
                End If
                ResultHistoryMenu.Show(ResultTree, e.Location, ToolStripDropDownDirection.Default)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rounds range / targetSteps up to 1, 2, 5 or 10 times a power of ten. Rounding after adding
    ''' 0.5 never falls below the raw leading digit, and the promotion only raises it, so
    ''' targetSteps times the result always covers the range.
    ''' </summary>
    Private Function CalcStepSize(ByVal range As Double, ByVal targetSteps As Double) As Double
        Dim tmpStep As Double, mag As Double, mag10 As Double, magMsd As Double

        ' Calculate an initial guess at step size
        tmpStep = range / targetSteps

        ' Get the magnitude of the step size
        mag = Math.Floor(Math.Log10(tmpStep))
        ' For a raw step of 0.68, mag is -1 and mag10 is 0.1; the digit is then CInt(6.8 + 0.5) =
        ' 7.
        mag10 = Math.Pow(10.0, mag)

        ' Calculate most significant digit of the new step size
        magMsd = CInt(tmpStep / mag10 + 0.5)

        ' promote the MSD to either 1, 2, or 5
        If magMsd > 5.0 Then
            ' Continuing that example, 7 is above 5 and becomes 10, giving a step of 10 × 0.1 = 1.
            ' A range of 37 over 5 steps works the same way: 7.4 rounds to 8 and promotes to 10,
            ' giving a step of 10.
            magMsd = 10.0
        Else
            If magMsd > 2.0 Then
                magMsd = 5.0
            Else
                If magMsd > 1.0 Then
                    magMsd = 2.0
                Else
                    magMsd = 1.0
                End If
            End If
        End If

        Return magMsd * mag10
    End Function

    ''' <summary>
    ''' Puts a text label with its value at each point of the curve.
    ''' </summary>
    Private Sub AddCurveLabels(ByVal pane As GraphPane, ByVal curve As LineItem)
        ' Curves on the Y2 axis need the Y2 scale frame so that their labels land on their own
        ' points rather than at the same value on the left axis.
        Dim coords As CoordType = IIf(curve.IsY2Axis, CoordType.AxisXY2Scale, CoordType.AxisXYScale)
        For i As Integer = 0 To curve.Points.Count - 1
            AddPointLabel(pane, curve.Points(i).Y, curve.Points(i).X, curve.Points(i).Y, coords)
        Next
    End Sub

    ''' <summary>
    ''' Puts a text label with its value at the end of each bar; a bar on the Y base has its value in X.
    ''' </summary>
    Private Sub AddBarLabels(ByVal pane As GraphPane, ByVal bar As BarItem)
        For i As Integer = 0 To bar.Points.Count - 1
            ' For horizontal bars (Base Y, as in Graph3) the bar's length is its X value,
            ' otherwise it is Y; the label always sits at the bar's end point.
            AddPointLabel(pane, IIf(pane.BarSettings.Base = BarBase.Y, bar.Points(i).X, bar.Points(i).Y), bar.Points(i).X, bar.Points(i).Y, CoordType.AxisXYScale)
        Next
    End Sub

    ''' <summary>
    ''' Adds one small borderless label, centered with its bottom edge at the point so the text sits
    ''' above it. "0.###" keeps up to three decimals, so 61.25 shows as "61.25" and 62 as "62". Each
    ''' chart's draw method clears GraphObjList before adding new labels.
    ''' </summary>
    Private Sub AddPointLabel(ByVal pane As GraphPane, ByVal value As Double, ByVal x As Double, ByVal y As Double, ByVal coords As CoordType)
        Dim label As New TextObj(value.ToString("0.###"), x, y, coords, AlignH.Center, AlignV.Bottom)
        label.FontSpec.Size = 8
        label.FontSpec.Border.IsVisible = False
        label.FontSpec.Fill.IsVisible = False
        pane.GraphObjList.Add(label)
    End Sub

    ''' <summary>
    ''' Zooming changes the left axis scale, so the Y2 step and max are realigned with the zoomed
    ''' range in the same way as in DrawGraph4.
    ''' </summary>
    Private Sub Graph4_ZoomEvent(ByVal sender As ZedGraph.ZedGraphControl, ByVal oldState As ZedGraph.ZoomState, ByVal newState As ZedGraph.ZoomState) Handles Graph4.ZoomEvent
        Dim y2Increments As Decimal

        Graph4.GraphPane.Y2Axis.Scale.MinAuto = True
        Graph4.GraphPane.Y2Axis.Scale.MaxAuto = True

        Graph4.AxisChange()

        y2Increments = (Graph4.GraphPane.YAxis.Scale.Max - Graph4.GraphPane.YAxis.Scale.Min) / Graph4.GraphPane.YAxis.Scale.MajorStep

        Graph4.GraphPane.Y2Axis.Scale.MajorStep = CalcStepSize(Graph4.GraphPane.Y2Axis.Scale.Max - Graph4.GraphPane.Y2Axis.Scale.Min, y2Increments)
        Graph4.GraphPane.Y2Axis.Scale.Max = Graph4.GraphPane.Y2Axis.Scale.Min + y2Increments * Graph4.GraphPane.Y2Axis.Scale.MajorStep

        Graph4.AxisChange()
        Graph4.Refresh()
    End Sub
End Class
