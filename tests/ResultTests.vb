''' <summary>
''' The Results window (charts of the race just run, on the ChartFX stand-in) and the Result
''' history window (saved races read from the temporary database, drawn with ZedGraph), both
''' opened from the main window's menus.
''' </summary>
Public Class ResultTests
    Inherits ConsoleWindow

    ''' <summary>
    ''' Saves a race on track Home (Ann in Red: 4.8, 4.9 and 5.0 s laps, first; Bob in Blue: 5.1 and
    ''' 5.3 s) and one on track Away, opens History and selects the race on Home.
    ''' </summary>
    Private Function OpenHistoryOnRace() As ResultHistory
        Sql("INSERT INTO TRACK(NAME) VALUES('Home'), ('Away'); INSERT INTO DRIVER(NAME) VALUES('Ann'), ('Bob');" &
            "INSERT INTO CAR(DESCRIPTION, COLOUR) VALUES('Red', 1), ('Blue', 2);" &
            "INSERT INTO RESULT VALUES(1, 1, 1, 1, '2026-05-01 14:05:30', 2, 1), (2, 2, 2, 1, '2026-05-01 14:05:30', 1, 2), (3, 2, 2, 2, '2026-05-02 10:00:00', 1, 1);" &
            "INSERT INTO LAP VALUES(1, 1, 4800, 1, 4800, 0, 99), (1, 2, 4900, 1, 9700, 0, 98), (1, 3, 5000, 1, 14700, 0, 97)," &
            "(2, 1, 5100, 1, 5100, 0, 99), (2, 2, 5300, 1, 10400, 0, 98), (3, 1, 6000, 1, 6000, 0, 99);")
        Start()
        Ui(Sub() form.HistoryMenuItem.PerformClick())
        Dim h As ResultHistory = main.WaitForForm(Of ResultHistory)()
        ' By Race > the day > the race
        Ui(Sub() h.ResultTree.SelectedNode = h.ResultTree.Nodes(0).Nodes(0).Nodes(0))
        Return h
    End Function

    ''' <summary>
    ''' The grid's Laps, Position, Driver and Car cells, a line per row.
    ''' </summary>
    Private Function Grid(ByVal h As ResultHistory) As String
        Return Ui(Function() String.Join(vbLf, h.ResultGrid.Rows.Cast(Of Windows.Forms.DataGridViewRow)().Select(
            Function(r) String.Join("|", Enumerable.Range(4, 4).Select(Function(i) r.Cells(i).Value)))))
    End Function

    <Fact>
    Public Sub ResultsChartsLapTimesBestAverageWorstAndRaceDifference()
        Start()
        ' the finished race as the lap handlers leave it: Ann 5.0, 5.5, 5.0 s ahead of Bob 5.2, 5.2 s
        Ui(Sub()
               Cars(1).Driver = "Ann" : Cars(1).LapCount = 3
               Cars(2).Driver = "Bob" : Cars(2).LapCount = 2
               Race.RaceOrder.Add(Cars(1))
               Race.RaceOrder.Add(Cars(2))
               Cars(1).LapEnd(1) = 5000 : Cars(1).LapEnd(2) = 10500 : Cars(1).LapEnd(3) = 15500
               Cars(2).LapEnd(1) = 5200 : Cars(2).LapEnd(2) = 10400
               form.ResultsMenuItem.PerformClick()
           End Sub)
        Dim r As Results = main.WaitForForm(Of Results)()
        Assert.Equal({"Ann", "Bob"}, Ui(Function() New String() {r.Chart1.SerLeg(0), r.Chart1.SerLeg(1)}))
        Assert.Equal({5.0, 5.5, 5.0, 5.2, 5.2}, Ui(Function() New Double() {
            r.Chart1.Value(0, 0), r.Chart1.Value(0, 1), r.Chart1.Value(0, 2), r.Chart1.Value(1, 0), r.Chart1.Value(1, 1)}))
        ' best, average (15.5 s over 3 laps) and worst per driver
        Assert.Equal({"Ann", "Bob"}, Ui(Function() New String() {r.Chart2.Legend(0), r.Chart2.Legend(1)}))
        Assert.Equal({5.0, 5.167, 5.5, 5.2, 5.2, 5.2}, Ui(Function() New Double() {
            r.Chart2.Value(0, 0), r.Chart2.Value(1, 0), r.Chart2.Value(2, 0), r.Chart2.Value(0, 1), r.Chart2.Value(1, 1), r.Chart2.Value(2, 1)}))
        ' behind the first car to end each lap
        Assert.Equal({0, 0.1, 0, 0.2, 0}, Ui(Function() New Double() {
            r.Chart3.Value(0, 0), r.Chart3.Value(0, 1), r.Chart3.Value(0, 2), r.Chart3.Value(1, 0), r.Chart3.Value(1, 1)}))
    End Sub

    <Fact>
    Public Sub HistoryListsARaceByRaceDriverAndCarAndDeletesIt()
        Dim h As ResultHistory = OpenHistoryOnRace()
        ' only track Home's race, drivers and cars are listed
        Assert.Equal("1|Ann,Bob|Red,Blue", Ui(Function() String.Join("|", h.ResultTree.Nodes(0).Nodes.Count,
            String.Join(",", h.ResultTree.Nodes(1).Nodes.Cast(Of Windows.Forms.TreeNode)().Select(Function(n) n.Text)),
            String.Join(",", h.ResultTree.Nodes(2).Nodes.Cast(Of Windows.Forms.TreeNode)().Select(Function(n) n.Text)))))
        Assert.Equal("3|1|Ann|Red" & vbLf & "2|2|Bob|Blue", Grid(h))
        Ui(Sub() h.ResultTree.SelectedNode = h.ResultTree.Nodes(1).Nodes(1))
        Assert.Equal("2|2|Bob|Blue", Grid(h))
        Ui(Sub() h.ResultTree.SelectedNode = h.ResultTree.Nodes(2).Nodes(0))
        Assert.Equal("3|1|Ann|Red", Grid(h))

        Ui(Sub() h.ResultTree.SelectedNode = h.ResultTree.Nodes(0).Nodes(0).Nodes(0))
        main.Click(h.DeleteRaceMenuItem)
        main.Answer("Yes")
        ' the race on Away stays
        main.WaitFor(Function() Sql("SELECT COUNT(*) FROM RESULT;") = "1")
        Assert.Equal("3|3", Sql("SELECT RESULTID, (SELECT group_concat(RESULTID) FROM LAP) FROM RESULT;"))
    End Sub

    <Fact>
    Public Sub TheMaxMinBarSpansTheFastestToTheSlowestLap()
        Dim h As ResultHistory = OpenHistoryOnRace()
        Dim lowHigh As Double() = Ui(Function()
                                         Dim pane As ZedGraph.GraphPane = h.Graph2.GraphPane
                                         Assert.Equal("Maximum/Average/Minimum Lap Times", pane.Title.Text)
                                         pane.AxisChange()
                                         Dim bars As ZedGraph.CurveItem = pane.CurveList.OfType(Of ZedGraph.HiLowBarItem)().Single()
                                         Dim base, low, high As Double
                                         ' where ZedGraph draws Ann's bar
                                         Dim values As New ZedGraph.ValueHandler(pane, False)
                                         values.GetValues(bars, 0, base, low, high)
                                         Return New Double() {low, high}
                                     End Function)
        Assert.Equal(4.8, lowHigh(0), 6)
        Assert.Equal(5.0, lowHigh(1), 6)
        ' with no row selected (ctrl-click) the ticked rows are still drawn, point labels on
        Ui(Sub()
               h.ResultGrid.ClearSelection()
               h.PointLabels.Checked = Not h.PointLabels.Checked
           End Sub)
        Assert.Equal(2, Ui(Function() h.Graph1.GraphPane.CurveList.OfType(Of ZedGraph.LineItem)().Count()))
    End Sub

End Class
