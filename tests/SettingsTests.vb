''' <summary>
''' Settings (File > Preferences, OptionsForm) opened from the running main window as a user opens
''' them: OK saves to the registry through RegistrySettings, which Load reads back.
''' </summary>
Public Class SettingsTests
    Implements IDisposable

    Private ReadOnly main As New MainWindow

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Dispose()
    End Sub

    Private Function OpenPreferences() As OptionsForm
        main.Click(main.Form.SettingsMenuItem)
        Return main.WaitForForm(Of OptionsForm)()
    End Function

    ''' <summary>
    ''' Presses OK and reads the registry back once the dialog has closed.
    ''' </summary>
    Private Function PressOK(ByVal o As OptionsForm) As RegistrySettings
        main.Ui(Sub() o.OK.PerformClick())
        main.WaitFor(Function() Not main.Ui(Function() o.Visible))
        Dim saved As New RegistrySettings
        saved.Load()
        Return saved
    End Function

    <Fact>
    Public Sub OKSavesWhatWasChosenAndThePitLanePortMayNotBeTheStartFinishPort()
        ' saved values other than the ones chosen below
        main.Start(Sub(s)
                       s.AutoTrackCallEnabled = False
                       s.DisableOnEmpty = 0
                       s.RefuelRate = 5
                       s.SoundLeading = "Default"
                   End Sub)
        Dim o As OptionsForm = OpenPreferences()
        ' a port the machine lists (Mono lists /dev/ttyS*, /dev/ttyUSB*, /dev/ttyACM*)
        Dim port As String = main.Ui(Function() CStr(o.SFPort.Items(0)))
        main.Ui(Sub()
                    o.SFPort.SelectedItem = port
                    o.ATCEnabled.Checked = True
                    o.EmptySlow.Checked = True
                    o.RefuelRate.Value = 7
                    o.SoundLeading.Text = "Speech"
                End Sub)

        ' picking the same port for the pit lane is refused with a message, and the choice undone
        main.Form.BeginInvoke(New Action(Sub() o.PLPort.SelectedItem = port))
        Dim box As Windows.Forms.Form = main.WaitForForm(Of Windows.Forms.Form)(Function(f) MainWindow.Message(f) IsNot Nothing)
        Assert.Equal("The pitlane port cannot be the same as the start/finish port", MainWindow.Message(box))
        main.Ui(Sub() box.Close())
        Assert.Equal({"None", "False"}, main.Ui(Function() New String() {o.PLPort.Text, CStr(o.PLType1.Enabled)}))

        Dim saved As RegistrySettings = PressOK(o)
        Assert.Equal({port, "None", "True", "1", "7", "Speech"},
                     New String() {saved.SFPort, saved.PLPort, CStr(saved.AutoTrackCallEnabled), CStr(saved.DisableOnEmpty),
                                   CStr(saved.RefuelRate), saved.SoundLeading})
    End Sub

    ''' <summary>
    ''' The pit lane value shown and saved belongs to the chosen fuel model: power values start at 50.
    ''' </summary>
    <Theory>
    <InlineData(0, 75)>
    <InlineData(1, 30)>
    Public Sub PitLanePowerIsKeptThroughPreferences(ByVal model As Integer, ByVal pitlane As Integer)
        main.Start(Sub(s)
                       s.FuelModel = model
                       s.FuelPitlane = pitlane
                   End Sub)
        Dim saved As RegistrySettings = PressOK(OpenPreferences())
        Assert.Equal({model, pitlane}, {saved.FuelModel, saved.FuelPitlane})
    End Sub

End Class
