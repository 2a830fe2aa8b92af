''' <summary>
''' The main window on its own STA thread, its parts joined as Sub Main joins them, for the tests
''' that drive its menus and dialogs. test.sh gives the tests a registry of their own
''' (MONO_REGISTRY_PATH).
''' </summary>
Friend Class MainWindow
    Implements IDisposable

    Private uiThread As Threading.Thread
    Public Form As MainForm

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing Then Form.BeginInvoke(New Action(Sub() Form.Close()))
        If uiThread IsNot Nothing Then uiThread.Join(10000)
    End Sub

    ''' <summary>
    ''' Loads the saved settings, lets the test change them as if saved, and runs the main window.
    ''' </summary>
    Public Sub Start(ByVal settings As Action(Of RegistrySettings))
        Dim shown As New Threading.ManualResetEventSlim
        uiThread = New Threading.Thread(
            Sub()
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
                ' as Sub Main joins them
                Race = New RaceControl
                synth = New System.Speech.Synthesis.SpeechSynthesizer
                MusicLibrary = New csMusicLibrary
                Cars = New CarCollection
                For i As Integer = 1 To 6
                    Dim c As New Car With {.ID = i}
                    AddHandler c.PitDataReceived, AddressOf Race.PitDataReceived
                    Cars.Add(c)
                Next
                MainPB = New Powerbase With {.Name = "SF"}
                PLPB = New Powerbase With {.Name = "PL"}
                For Each pb As Powerbase In New Powerbase() {MainPB, PLPB}
                    AddHandler pb.CarDataReceived, AddressOf Race.CarDataReceived
                    AddHandler pb.RaceDataReceived, AddressOf Race.RaceDataReceived
                    AddHandler pb.EEPROMDataReceived, AddressOf Race.EEPROMDataReceived
                    AddHandler pb.TrackCallDataReceived, AddressOf Race.TrackCallDataReceived
                    AddHandler pb.PitDataReceived, AddressOf Race.PitDataReceived
                Next
                Form = SSDConsole.My.MyProject.Forms.MainForm
                AddHandler Form.Shown, Sub() shown.Set()
                Windows.Forms.Application.Run(Form)
            End Sub)
        uiThread.IsBackground = True
        uiThread.SetApartmentState(Threading.ApartmentState.STA)
        uiThread.Start()
        Assert.True(shown.Wait(60000), "the main window did not open")
    End Sub

    ''' <summary>
    ''' Clicks a menu item whose handler shows a dialog, so without waiting for it.
    ''' </summary>
    Public Sub Click(ByVal item As Windows.Forms.ToolStripItem)
        Form.BeginInvoke(New Action(Sub() item.PerformClick()))
    End Sub

    ''' <summary>
    ''' Waits for an open form of the type (and matching the condition) and returns it.
    ''' </summary>
    Public Function WaitForForm(Of T As Windows.Forms.Form)(Optional ByVal condition As Func(Of T, Boolean) = Nothing) As T
        Dim found As T = Nothing
        WaitFor(Function()
                    found = Ui(Function() Windows.Forms.Application.OpenForms.OfType(Of T)().FirstOrDefault(
                                   Function(f) f.Visible AndAlso (condition Is Nothing OrElse condition(f))))
                    Return found IsNot Nothing
                End Function)
        Return found
    End Function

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
