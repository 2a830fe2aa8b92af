''' <summary>
''' The database editor, Race settings and the pace throttle editor, opened from the main window's
''' menus as a user opens them, on a temporary database; what they write is read back with sqlite3
''' and from the cars.
''' </summary>
Public Class EditorTests
    Inherits ConsoleWindow

    ''' <summary>
    ''' Opens File > Database and returns the editor once it shows.
    ''' </summary>
    Private Function OpenEditor() As DatabaseForm
        main.Click(form.DatabaseMenuItem)
        Return main.WaitForForm(Of DatabaseForm)()
    End Function

    ''' <summary>
    ''' Adds a row on the editor's page and sets the named column of it.
    ''' </summary>
    Private Sub AddRow(ByVal ed As DatabaseForm, ByVal page As Integer, ByVal column As String, ByVal value As Object)
        Ui(Sub()
               ed.Tabs.SelectedIndex = page
               ed.AddButton.PerformClick()
               Dim sources As Windows.Forms.BindingSource() = {ed.CarSource, ed.DriverSource, ed.TrackSource}
               If value IsNot Nothing Then sources(page).Current(column) = value
           End Sub)
    End Sub

    <Fact>
    Public Sub OKWritesTheAddedRowsAndANewMapRunsFromMinToMax()
        Start()
        Dim ed As DatabaseForm = OpenEditor()
        AddRow(ed, 0, "DESCRIPTION", "Blue Arrow")
        Ui(Sub() ed.CarSource.Current("COLOUR") = Drawing.Color.Blue.ToArgb)
        AddRow(ed, 1, "NAME", "Ann")
        AddRow(ed, 2, "NAME", "Home")
        Ui(Sub() ed.Tabs.SelectedIndex = 3)
        main.Click(ed.NewMapButton)
        Dim map As CreateThrottleMap = main.WaitForForm(Of CreateThrottleMap)()
        Ui(Sub()
               map.ThrottleMin.Value = 3
               map.ThrottleMax.Value = 63
               map.OK_Button.PerformClick()
           End Sub)
        ' sixteen even steps of 4 from 3 to 63, drawn as soon as the map is added
        Dim linear As Double() = Enumerable.Range(0, 16).Select(Function(i) 3.0 + 4 * i).ToArray()
        main.WaitFor(Function() Ui(Function() ed.ThrottleChart.GraphPane.Title.Text) = "Linear 3-63")
        Assert.Equal(linear, Ui(Function() Enumerable.Range(0, 16).Select(Function(i) ed.ThrottleChart.GraphPane.CurveList(0).Points(i).Y).ToArray()))
        Ui(Sub() ed.OK.PerformClick())
        main.WaitFor(Function() Not Ui(Function() ed.Visible))
        Assert.Equal("Blue Arrow|" & Drawing.Color.Blue.ToArgb & "|Ann|Home",
                     Sql("SELECT DESCRIPTION, COLOUR, (SELECT NAME FROM DRIVER), (SELECT NAME FROM TRACK) FROM CAR;"))
        Assert.Equal("Linear 3-63|" & String.Join("|", linear),
                     Sql("SELECT Name, " & String.Join(", ", Enumerable.Range(1, 16).Select(Function(i) "Val" & i)) & " FROM Throttle;"))
    End Sub

    <Fact>
    Public Sub CancelLeavesTheDatabaseAsItWas()
        Sql("INSERT INTO CAR(DESCRIPTION, COLOUR) VALUES('Red Flash', 255);")
        Start()
        Dim before As String = Sql(".dump")
        Dim ed As DatabaseForm = OpenEditor()
        ' an edit in the grid, an added row and a deleted one
        Ui(Sub() ed.CarGrid.Rows(0).Cells("DESCRIPTION").Value = "Renamed")
        AddRow(ed, 1, "NAME", "Ann")
        Ui(Sub()
               ed.Tabs.SelectedIndex = 0
               ed.DeleteButton.PerformClick()
               ed.Cancel.PerformClick()
           End Sub)
        main.WaitFor(Function() Not Ui(Function() ed.Visible))
        Assert.Equal(before, Sql(".dump"))
    End Sub

    <Fact>
    Public Sub OKRefusesARowWithoutANameAndANewCarGetsAColour()
        ' lane 1 names the car and driver about to be added, so the reload after OK reads them
        Start(Sub(s)
                  s.Car1 = 1
                  s.Driver1 = 1
              End Sub)
        Dim ed As DatabaseForm = OpenEditor()
        AddRow(ed, 0, "DESCRIPTION", "Blue Arrow")
        AddRow(ed, 1, "NAME", Nothing)
        main.Click(ed.OK)
        main.Answer("OK")
        ' still open on the driver without a name, and nothing written
        Assert.True(Ui(Function() ed.Visible AndAlso ed.Tabs.SelectedTab Is ed.DriverPage))
        Assert.Equal("0|0", Sql("SELECT (SELECT COUNT(*) FROM CAR), (SELECT COUNT(*) FROM DRIVER);"))

        Ui(Sub()
               ed.DriverSource.Current("NAME") = "Ann"
               ed.OK.PerformClick()
           End Sub)
        main.WaitFor(Function() Ui(Function() Cars(1).Driver) = "Ann")
        Dim colour As String = Sql("SELECT COLOUR FROM CAR;")
        Assert.NotEqual("", colour)
        Assert.Equal(CInt(colour), Ui(Function() Cars(1).Colour.ToArgb))
    End Sub

    <Fact>
    Public Sub RaceSettingsPutsEachLanesChoiceOnTheCarsAndADriverOrCarInOneLaneOnly()
        Sql("INSERT INTO TRACK(NAME) VALUES('Home'); INSERT INTO DRIVER(NAME) VALUES('Ann'), ('Bob');" &
            "INSERT INTO CAR(DESCRIPTION, COLOUR) VALUES('Red', " & Drawing.Color.Red.ToArgb & "), ('Blue', " & Drawing.Color.Blue.ToArgb & ");")
        ' the throttle fuel model: a lane with no throttle gets the default ramp
        Start(Sub(s)
                  s.FuelLoadEnabled = True
                  s.FuelModel = 1
              End Sub)
        Sql("INSERT INTO Throttle(Name, " & String.Join(", ", Enumerable.Range(1, 16).Select(Function(i) "Val" & i)) & ") VALUES('Soft', " &
            String.Join(", ", Enumerable.Range(1, 16).Select(Function(i) 2 * i)) & ");")
        ' Race settings is enabled by a connection; the menu handler is the program's own
        Ui(Sub() form.RaceSettingsMenuItem.Enabled = True)
        main.Click(form.RaceSettingsMenuItem)
        Dim rs As RaceSettings = main.WaitForForm(Of RaceSettings)()
        Dim pick As Action(Of Windows.Forms.ComboBox, String) = Sub(list, text) Ui(Sub() list.SelectedIndex = list.FindStringExact(text))
        pick(rs.Driver1List, "Ann")
        pick(rs.Car1List, "Red")
        pick(rs.Driver2List, "Bob")
        pick(rs.Car2List, "Blue")
        pick(rs.Throttle2List, "Soft")
        ' Ann moves to lane 3, leaving lane 1 a car without a driver, which OK refuses
        pick(rs.Driver3List, "Ann")
        Assert.Equal({-1, False}, Ui(Function() New Object() {rs.Driver1List.SelectedIndex, rs.OK.Enabled}))
        pick(rs.Car3List, "Red")
        Assert.Equal({-1, True}, Ui(Function() New Object() {rs.Car1List.SelectedIndex, rs.OK.Enabled}))
        Ui(Sub() rs.OK.PerformClick())

        main.WaitFor(Function() Ui(Function() Cars(3).Driver) = "Ann")
        Assert.Equal({-1, -1, 2, 2, 1, 1, 1}, Ui(Function() New Integer() {
            MySettings.Driver1, MySettings.Car1, MySettings.Driver2, MySettings.Car2, MySettings.Throttle2, MySettings.Driver3, MySettings.Car3}))
        Assert.Equal({"Car 1", "Bob"}, Ui(Function() New String() {Cars(1).Driver, Cars(2).Driver}))
        Assert.Equal({Drawing.Color.Blue.ToArgb, Drawing.Color.Red.ToArgb}, Ui(Function() New Integer() {Cars(2).Colour.ToArgb, Cars(3).Colour.ToArgb}))
        Assert.Equal(Enumerable.Range(1, 16).Select(Function(i) 2 * i).ToArray(), Ui(Function() Cars(2).ThrottleProfile.Skip(1).ToArray()))
        Assert.Equal({"True", "-1", "63"}, Ui(Function() New String() {Cars(3).ProfileUsed, Cars(3).tRowID, Cars(3).ThrottleProfile(12)}))
    End Sub

    <Fact>
    Public Sub ThePaceEditorTogglesLaneChangeOnlyOnTheUserCurve()
        Assert.True(MainModule.TestDB(db))
        Start()
        ' a stored throttle whose recorded lap (2 s) is longer than its user lap (1 s)
        Dim t As New PaceCarThrottle
        t.Reset()
        t.Description = "Short"
        t.Count(1) = 21 : t.Count(3) = 11
        For i As Integer = 0 To 20 : t.Value(1, i) = 40 : t.Value(3, i) = 10 : Next
        t.Save(True)
        Ui(Sub() form.EditPaceThrottleMenuItem.Enabled = True)
        main.Click(form.EditPaceThrottleMenuItem)
        Dim ed As PaceCarEdit = main.WaitForForm(Of PaceCarEdit)()
        ' a right-click just above a curve's point (the chart's context menu): the item it puts first
        Dim builder As Reflection.MethodInfo = GetType(PaceCarEdit).GetMethod("ContextMenuBuilderEventHandler", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim rightClick As Func(Of String, Integer, String) =
            Function(curve, i) Ui(Function()
                                      Dim pane As ZedGraph.GraphPane = ed.ThrottleChart.GraphPane
                                      Dim p As ZedGraph.PointPair = pane.CurveList(curve).Points(i)
                                      Dim menu As New Windows.Forms.ContextMenuStrip
                                      menu.Items.Add("Zoom")
                                      builder.Invoke(ed, New Object() {ed.ThrottleChart, menu, Drawing.Point.Round(pane.GeneralTransform(p.X, p.Y, ZedGraph.CoordType.AxisXYScale)) - New Drawing.Size(0, 3),
                                                                       ZedGraph.ZedGraphControl.ContextMenuObjectState.Background})
                                      If menu.Items(0).Text = "Lane Change" Then menu.Items(0).PerformClick()
                                      Return menu.Items(0).Text
                                  End Function)
        Ui(Sub() ed.SelectPaceCar(1, t.dRowID))
        Assert.Equal("Lane Change", rightClick("User Defined", 5))
        Assert.Equal("Zoom", rightClick("Lap 1", 15))
        Assert.Equal({1, 0}, Ui(Function() New Integer() {Cars(1).PCThrottle.Modifiers(3, 5), Cars(1).PCThrottle.Modifiers(3, 15)}))
    End Sub

End Class
