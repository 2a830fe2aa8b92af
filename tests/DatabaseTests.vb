''' <summary>
''' The database rules the jobs rest on, through the program's own classes, on a temporary
''' database made from src/Database.sql with sqlite3 as the start command makes one.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own random temporary
    ''' folder and database.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' Field initializers run before the constructor body, so db is already set when New stores it
    ''' in the shared settings.
    ''' </summary>
    Private ReadOnly db As String = MainWindow.NewDatabase(dir)

    Public Sub New()
        ' SaveRace and the pace car tests below take the database and track from these shared
        ' settings; the saved results carry track 1.
        MainModule.MySettings = New RegistrySettings With {.DBFile = db, .Track = 1}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recursive delete also removes the extra files that tests create in the folder, such
        ' as old.mdb and notes.txt.
        Directory.Delete(dir, True)
    End Sub

    Private Function Sql(ByVal script As String, Optional ByVal file As String = Nothing) As String
        ' With no file given, the script runs on the test database. Results come back one row per
        ' vbLf-separated line, with columns split by '|'.
        Return MainWindow.Sql(If(file, db), script)
    End Function

    <Fact>
    Public Sub TestDBAcceptsTheNewDatabaseAndAddsItsTables()
        Assert.True(MainModule.TestDB(db))
        ' The new tables are sorted by name before group_concat, so the expected string does not
        ' depend on creation order.
        Assert.Equal("PaceCar,PaceThrottle,PaceThrottleValue,Throttle",
                     Sql("SELECT group_concat(name) FROM (SELECT name FROM sqlite_master WHERE name LIKE 'Pace%' OR name = 'Throttle' ORDER BY name);"))
        Assert.Equal("3", Sql("SELECT COUNT(*) FROM pragma_table_info('PaceThrottleValue') WHERE name LIKE '%Modifiers';"))
        ' A second check finds nothing missing and still accepts the file.
        Assert.True(MainModule.TestDB(db))
    End Sub

    <Fact>
    Public Sub TestDBUpgradesAnOlderDatabase()
        Dim old As String = Path.Combine(dir, "old.mdb")
        ' This builds a bare older schema in a second file inside the same folder, with one driver
        ' and one lap already present.
        Sql("CREATE TABLE CAR (ID INTEGER PRIMARY KEY, DESCRIPTION TEXT); CREATE TABLE TRACK (ID INTEGER PRIMARY KEY, NAME TEXT);" &
            "CREATE TABLE DRIVER (ID INTEGER PRIMARY KEY, NAME TEXT); INSERT INTO DRIVER(NAME) VALUES('Ann');" &
            "CREATE TABLE LAP (RESULTID INTEGER, LAPNUMBER INTEGER, LAPTIME INTEGER, LAPFUEL DECIMAL); INSERT INTO LAP VALUES(1, 1, 5000, 1.5);", old)
        Assert.True(MainModule.TestDB(old))
        ' Existing drivers are spoken by their written name, and existing laps get 0s.
        Assert.Equal("Ann", Sql("SELECT PRONOUNCED FROM DRIVER;", old))
        Assert.Equal("0|0|0", Sql("SELECT LAPEND, PITTIME, FUELEND FROM LAP;", old))
    End Sub

    <Fact>
    Public Sub TestDBRefusesWhatIsNotARaceDatabase()
        Dim text As String = Path.Combine(dir, "notes.txt")
        File.WriteAllText(text, "not a database")
        Assert.False(MainModule.TestDB(text))
        Dim missing As String = Path.Combine(dir, "missing.mdb")
        ' A missing path is refused, and checking it must not leave an empty database file behind.
        Assert.False(MainModule.TestDB(missing))
        Assert.False(File.Exists(missing))
        ' A database needs both Car and Track.
        Sql("DROP TABLE TRACK;")
        ' With TRACK dropped, the table check on the otherwise complete database fails.
        Assert.False(MainModule.TestDB(db))
    End Sub

    <Fact>
    Public Sub SaveRaceWritesResultAndLapRowsUnderTheNewKeys()
        ' Result 7 already exists, so the saved cars get the next keys, 8 and 9.
        Sql("INSERT INTO RESULT(RESULTID, CARID, DRIVERID, TRACKID) VALUES(7, 1, 1, 1);")
        Dim race As New RaceControl
        Dim first As New Car With {.ID = 1, .cRowID = 2, .dRowID = 3, .StartPosition = 2, .LapCount = 2}
        first.LapEnd(1) = 5000 : first.LapEnd(2) = 10500 : first.PitTime(2) = 800
        first.LapFuel(1) = 1.5D : first.FuelEnd(1) = 98.5D
        Dim noDriver As New Car With {.ID = 2, .cRowID = 1, .dRowID = -1}
        Dim third As New Car With {.ID = 3, .cRowID = 1, .dRowID = 1, .StartPosition = 1, .LapCount = 1}
        third.LapEnd(1) = 6000
        race.RaceOrder.Add(first)
        race.RaceOrder.Add(noDriver)
        race.RaceOrder.Add(third)
        race.SaveRace()
        ' The car without a driver is not saved but keeps its place in the finishing order.
        Assert.Equal("8|2|3|1|2|1" & vbLf & "9|1|1|1|1|3",
                     Sql("SELECT RESULTID, CARID, DRIVERID, TRACKID, STARTPOSITION, FINISHPOSITION FROM RESULT WHERE RESULTID > 7;"))
        ' LAPTIME is the difference between consecutive LapEnd values. Lap 2 is 10500 - 5000 =
        ' 5500, and lap 1 is measured from 0.
        Assert.Equal("8|1|5000|1.5|5000|0|98.5" & vbLf & "8|2|5500|0|10500|800|0" & vbLf & "9|1|6000|0|6000|0|0",
                     Sql("SELECT * FROM LAP ORDER BY RESULTID, LAPNUMBER;"))
    End Sub

    <Fact>
    Public Sub PaceThrottleAndPaceCarSettingsRoundTrip()
        Assert.True(MainModule.TestDB(db))
        Dim recorded As New PaceCarThrottle
        recorded.Reset()
        recorded.Description = "Home fast"
        recorded.Count(1) = 2 : recorded.Value(1, 0) = 10 : recorded.Value(1, 1) = 20
        recorded.Count(2) = 2 : recorded.Value(2, 0) = 30 : recorded.Value(2, 1) = 40 : recorded.Modifiers(2, 1) = 1
        ' The asserts below read the user lap (3) as 20, 30. That is the point-by-point mean of
        ' laps 1 and 2, (10+30)/2 and (20+40)/2, with lap 2's modifier carried over.
        recorded.Calculate()
        recorded.Save(True)
        ' Save(True) stores the throttle as a new row and gives it a positive row id.
        Assert.True(recorded.dRowID > 0)

        ' Saved per car and track, then read back with the throttle it names.
        Dim car As New Car With {.PCStartThrottle = 25, .PCTargetLapTime = 8400, .PCLaneChange = True, .PCThrottle = recorded}
        car.SavePaceCarSettings(1, 1)
        car.PCStartThrottle = 26
        ' Saving again for the same car and track replaces the settings, which is why PaceCar
        ' holds one row below.
        car.SavePaceCarSettings(1, 1)
        Dim loaded As New Car
        loaded.LoadPaceCarSettings(1, 1)
        Assert.Equal(26, loaded.PCStartThrottle)
        Assert.Equal(8400L, loaded.PCTargetLapTime)
        Assert.True(loaded.PCLaneChange)
        Assert.Equal("Home fast", loaded.PCThrottle.Description)
        Assert.Equal(New Byte() {20, 30}, {loaded.PCThrottle.Value(3, 0), loaded.PCThrottle.Value(3, 1)})
        Assert.Equal(1, loaded.PCThrottle.Modifiers(3, 1))
        Assert.Equal("1", Sql("SELECT COUNT(*) FROM PaceCar;"))

        ' An edit rewrites the name and the user lap only.
        loaded.PCThrottle.Description = "Home slow"
        loaded.PCThrottle.Value(3, 0) = 5
        ' Save(False) rewrites the existing row. The check that lap 1 still reads 10 shows that
        ' the recorded lap is left alone.
        loaded.PCThrottle.Save(False)
        Dim edited As New PaceCarThrottle
        edited.Load(recorded.dRowID)
        Assert.Equal("Home slow", edited.Description)
        Assert.Equal(5, edited.Value(3, 0))
        Assert.Equal(10, edited.Value(1, 0))

        edited.Delete()
        ' Delete clears dRowID to 0 and removes the throttle's rows from both tables.
        Assert.Equal(0, edited.dRowID)
        Assert.Equal("0|0", Sql("SELECT (SELECT COUNT(*) FROM PaceThrottle), (SELECT COUNT(*) FROM PaceThrottleValue);"))
    End Sub

End Class
