''' <summary>
''' The main window run as Sub Main runs it, and a temporary database made from src/Database.sql.
''' Start runs the window on the database with no powerbase connected and no lane holding a car,
''' driver or throttle; the editor and result tests open their windows from its menus and drive
''' them through Ui.
''' </summary>
Public MustInherit Class ConsoleWindow
    Implements IDisposable

    Protected ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Protected ReadOnly db As String = MainWindow.NewDatabase(dir)
    Friend ReadOnly main As New MainWindow
    Protected form As MainForm

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        main.Dispose()
        Directory.Delete(dir, True)
    End Sub

    Protected Sub Start(Optional ByVal settings As Action(Of RegistrySettings) = Nothing)
        main.Start(Sub(s)
                       With s
                           .DBFile = db
                           .RaceType = RaceControl.RaceTypes.TypeGRP
                           .RaceLimit = 10
                           .QualifyTime = 5
                           .Track = 1
                       End With
                       For Each field As String In {"Car", "Driver", "Throttle"}
                           For i As Integer = 1 To 6
                               CallByName(s, field & i, CallType.Let, -1)
                           Next
                       Next
                       If settings IsNot Nothing Then settings(s)
                   End Sub)
        form = main.Form
    End Sub

    Protected Function Sql(ByVal script As String) As String
        Return MainWindow.Sql(db, script)
    End Function

    Protected Function Ui(Of T)(ByVal f As Func(Of T)) As T
        Return main.Ui(f)
    End Function

    Protected Sub Ui(ByVal a As Action)
        main.Ui(a)
    End Sub

End Class
