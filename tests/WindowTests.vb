''' <summary>
''' The main window's own jobs (About box, update check, display preferences), the window running on
''' its own STA thread with its parts joined as Sub Main joins them; no powerbase is connected.
''' </summary>
Public Class WindowTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own MainWindow, and Dispose tears it down afterwards, so no window or
    ''' form state carries from one test into the next.
    ''' </summary>
    Private ReadOnly main As New MainWindow

    Public Sub Dispose() Implements IDisposable.Dispose
        main.Dispose()
    End Sub

    <Fact>
    Public Sub TheAboutBoxNamesTheLicensedUser()
        ' The licensed user is set before Start so that the About box, built afterwards, reads it
        ' into its company label.
        ProgramLicensedUser = "racer@example.com"
        main.Start(Nothing)
        main.Click(main.Form.AboutMenuItem)
        Dim box As AboutBox = main.WaitForForm(Of AboutBox)()
        Assert.Equal("Licensed to racer@example.com", main.Ui(Function() box.LabelCompanyName.Text))
        ' Only the prefix is fixed here; the version number after it is not asserted.
        Assert.StartsWith("Version ", main.Ui(Function() box.LabelVersion.Text))
        main.Ui(Sub() box.OKButton.PerformClick())
    End Sub

    <Fact>
    Public Sub CheckForUpdatesSaysNoneIsAvailableOutsideClickOnce()
        main.Start(Nothing)
        main.Click(main.Form.UpdateMenuItem)
        ' The message box is found by its text rather than its type: any open form for which
        ' MainWindow.Message returns something counts.
        Dim box As Windows.Forms.Form = main.WaitForForm(Of Windows.Forms.Form)(Function(f) MainWindow.Message(f) IsNot Nothing)
        Assert.Equal("No update is available.", MainWindow.Message(box))
        main.Ui(Sub() box.Close())
    End Sub

    <Fact>
    Public Sub AUsersCloseHidesTheFloatingWindowsButShutdownClosesThem()
        main.Start(Nothing)
        Dim f As MainForm = main.Form
        main.Ui(Sub()
                    f.ThrottlesMenuItem.PerformClick()
                    f.ResultsMenuItem.PerformClick()
                    f.LightsMenuItem.PerformClick()
                End Sub)
        ' OnFormClosing is protected, so it is reached through reflection; calling it raises
        ' FormClosing with a chosen CloseReason without closing the form, and the Cancel flag it
        ' leaves shows what the window's handler decided.
        Dim closing As Reflection.MethodInfo = GetType(Windows.Forms.Form).GetMethod("OnFormClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim close As Func(Of Windows.Forms.Form, Windows.Forms.CloseReason, Boolean) =
            Function(w, reason) main.Ui(Function()
                                            Dim e As New Windows.Forms.FormClosingEventArgs(reason, False)
                                            closing.Invoke(w, New Object() {e})
                                            Return e.Cancel
                                        End Function)
        For Each w As Windows.Forms.Form In {main.WaitForForm(Of Throttles)(), main.WaitForForm(Of Results)(), main.WaitForForm(Of Lights)()}
            ' Shutdown and application exit must let the window go (Cancel stays False); only a
            ' close by the user is cancelled.
            Assert.False(close(w, Windows.Forms.CloseReason.WindowsShutDown), w.Name)
            Assert.False(close(w, Windows.Forms.CloseReason.ApplicationExitCall), w.Name)
            Assert.True(close(w, Windows.Forms.CloseReason.UserClosing), w.Name)
        Next
        ' After the user's close, each window's menu item is unchecked, so the menu no longer
        ' marks any of the three as shown.
        Assert.False(main.Ui(Function() f.ThrottlesMenuItem.Checked OrElse f.ResultsMenuItem.Checked OrElse f.LightsMenuItem.Checked))
    End Sub

    <Fact>
    Public Sub DisplayPreferencesSetTheColoursAndNameOrPicture()
        main.Start(Sub(s)
                       s.BlackBackground = True
                       s.LEDOutline = True
                       s.DisplayDriverName = False
                       s.DisplayImage = True
                   End Sub)
        Dim f As MainForm = main.Form
        ' car 1 reports as the powerbase's read thread hands a record on, which puts it on the board
        Dim report As Action = Sub() main.Ui(Sub()
                                                 ' The record is queued with Produce and then
                                                 ' CarDataReceived is called to process it as the
                                                 ' read thread's hand-off would; the board only
                                                 ' changes once both have run.
                                                 Race.CarDataQueue.Produce(New CarData(Cars(1), True, False, 0, 20, 20, False, False))
                                                 Race.CarDataReceived()
                                             End Sub)
        Dim shown As Func(Of Object()) = Function() main.Ui(Function() New Object() {
            f.BackColor.ToArgb(), Cars(1).LapTimeControl.OffColor.ToArgb(), f.LedCountdownClock.OffColor.ToArgb(),
            f.CarLabel.Text, Cars(1).PictureControl.Visible, Cars(1).DriverControl.Visible})
        report()
        ' With BlackBackground and LEDOutline on, the LED off colour is 30,30,30 against black;
        ' DisplayImage shows the picture and DisplayDriverName off hides the driver name, so the
        ' label reads Car.
        Assert.Equal(New Object() {Drawing.Color.Black.ToArgb(), Drawing.Color.FromArgb(30, 30, 30).ToArgb(),
                                   Drawing.Color.FromArgb(30, 30, 30).ToArgb(), "Car", True, False}, shown())

        ' Preferences OK reapplies them: white, no outline, driver names
        main.Click(f.SettingsMenuItem)
        Dim o As OptionsForm = main.WaitForForm(Of OptionsForm)()
        main.Ui(Sub()
                    o.BlackBackground.Checked = False
                    o.LEDOutline.Checked = False
                    o.DisplayDriverName.Checked = True
                    o.OK.PerformClick()
                End Sub)
        ' The test waits for the background to turn white before reporting car 1 again, so the
        ' second check sees the reapplied preferences; with outline off, the LED off colour
        ' matches the white background.
        main.WaitFor(Function() main.Ui(Function() f.BackColor.ToArgb() = Drawing.Color.White.ToArgb()))
        report()
        Assert.Equal(New Object() {Drawing.Color.White.ToArgb(), Drawing.Color.White.ToArgb(),
                                   Drawing.Color.White.ToArgb(), "Driver", False, True}, shown())
    End Sub

End Class
