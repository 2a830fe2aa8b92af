''' <summary>
''' The main window, its parts joined as Sub Main joins them, for the tests that drive its menus
''' and dialogs, and the temporary databases they use. test.sh gives the tests a registry of their
''' own (MONO_REGISTRY_PATH).
''' </summary>
Friend Class MainWindow
    Implements IDisposable

    ''' <summary>
    ''' The one STA thread every test's window runs on in turn, as the program has one: under Mono a
    ''' window thread started after another one ended could hang on the old one's menus.
    ''' </summary>
    Private Shared ReadOnly Runs As New Concurrent.BlockingCollection(Of Action)
    Private Shared ReadOnly Worker As Threading.Thread = RunWindows()
    Private ReadOnly ended As New Threading.ManualResetEventSlim
    Public Form As MainForm

    Private Shared Function RunWindows() As Threading.Thread
        Dim t As New Threading.Thread(Sub()
                                          For Each run As Action In Runs.GetConsumingEnumerable()
                                              run()
                                          Next
                                      End Sub)
        t.IsBackground = True
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Closes and disposes every window of the thread, the main window last, so the next test's
    ''' default instances are new; Mono keeps closed windows listed in OpenForms.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then
            Form.BeginInvoke(New Action(Sub() Array.ForEach(Mine().Where(Function(f) Not f.IsDisposed).Reverse().ToArray(),
                                                            Sub(f)
                                                                f.Close()
                                                                f.Dispose()
                                                            End Sub)))
        End If
        ended.Wait(10000)
    End Sub

    ''' <summary>
    ''' Makes race.mdb in the folder from src/Database.sql with sqlite3, as the start command makes
    ''' the database, and returns its path.
    ''' </summary>
    Public Shared Function NewDatabase(ByVal dir As String) As String
        Directory.CreateDirectory(dir)
        Dim src As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(src, "src", "Database.sql"))
            src = Path.GetDirectoryName(src)
        Loop
        Dim db As String = Path.Combine(dir, "race.mdb")
        Sql(db, File.ReadAllText(Path.Combine(src, "src", "Database.sql")))
        Return db
    End Function

    ''' <summary>
    ''' Runs a script on the database with sqlite3, waiting while the program writes, and returns
    ''' what it prints.
    ''' </summary>
    Public Shared Function Sql(ByVal db As String, ByVal script As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & db & """") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        p.StandardInput.Write(".timeout 10000" & vbLf & script)
        p.StandardInput.Close()
        Dim output As String = p.StandardOutput.ReadToEnd().Trim()
        p.WaitForExit()
        Return output
    End Function

    ''' <summary>
    ''' Loads the saved settings, lets the test change them as if saved, and runs the main window.
    ''' </summary>
    Public Sub Start(ByVal settings As Action(Of RegistrySettings))
        Dim shown As New Threading.ManualResetEventSlim
        Runs.Add(
            Sub()
                Try
                    MySettings = New RegistrySettings
                    MySettings.Load()
                    With MySettings
                        .SFPort = ""
                        .PLPort = "None"
                        .AutoConnect = False
                        .DBFile = ""
                        .LightIF = "None"
                    End With
                    If settings IsNot Nothing Then settings(MySettings)
                    JoinParts()
                    Form = SSDConsole.My.MyProject.Forms.MainForm
                    AddHandler Form.Shown, Sub() shown.Set()
                    Windows.Forms.Application.Run(Form)
                Catch ex As Exception
                    Console.WriteLine(ex)
                Finally
                    ended.Set()
                End Try
            End Sub)
        Assert.True(shown.Wait(60000), "the main window did not open")
    End Sub

    ''' <summary>
    ''' Clicks a menu item or button whose handler shows a dialog, so without waiting for it.
    ''' </summary>
    Public Sub Click(ByVal item As Object)
        Form.BeginInvoke(New Action(Sub() item.PerformClick()))
    End Sub

    ''' <summary>
    ''' The open windows made on the main window's thread (called there).
    ''' </summary>
    Private Function Mine() As Windows.Forms.Form()
        Return Windows.Forms.Application.OpenForms.OfType(Of Windows.Forms.Form)().Where(Function(f) Not f.InvokeRequired).ToArray()
    End Function

    ''' <summary>
    ''' Waits for a shown window of the type (and matching the condition) and returns it.
    ''' </summary>
    Public Function WaitForForm(Of T As Windows.Forms.Form)(Optional ByVal condition As Func(Of T, Boolean) = Nothing) As T
        Dim found As T = Nothing
        WaitFor(Function()
                    found = Ui(Function() Mine().OfType(Of T)().FirstOrDefault(
                                   Function(f) f.Visible AndAlso (condition Is Nothing OrElse condition(f))))
                    Return found IsNot Nothing
                End Function)
        Return found
    End Function

    ''' <summary>
    ''' Waits for a message box and presses its button with the text (without its '&amp;').
    ''' </summary>
    Public Sub Answer(ByVal button As String)
        Dim box As Windows.Forms.Form = WaitForForm(Of Windows.Forms.Form)(Function(f) Message(f) IsNot Nothing)
        Ui(Sub() box.Controls.OfType(Of Windows.Forms.Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick())
    End Sub

    ''' <summary>
    ''' The text of a message box (MsgBox or MessageBox.Show), which Mono's MessageBoxForm keeps in
    ''' a private field; Nothing for any other form.
    ''' </summary>
    Public Shared Function Message(ByVal f As Windows.Forms.Form) As String
        Dim field As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(field Is Nothing, Nothing, CStr(field.GetValue(f)))
    End Function

    Public Function Ui(Of T)(ByVal f As Func(Of T)) As T
        Return CType(Form.Invoke(f), T)
    End Function

    Public Sub Ui(ByVal a As Action)
        Form.Invoke(a)
    End Sub

    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until condition()
            Assert.True(Now < until, "timed out")
            Threading.Thread.Sleep(50)
        Loop
    End Sub

End Class
