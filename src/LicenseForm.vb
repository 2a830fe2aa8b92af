''' <summary>
''' Offers three ways out of a licence prompt: accept a key, run as evaluation, or cancel. Each
''' choice sets the shared ProgramLicensed and ProgramLicensedUser values before closing. On load
''' the form clears the inputs, disables OK and asks EvalTime how many of 30 evaluation days remain.
''' EvalTime keeps a start timestamp in ticks both in a per-user registry value and in a file under
''' local application data, and counts down only while both copies agree.
''' </summary>
Public Class LicenseForm

    Private Sub Evaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Evaluate.Click
        ProgramLicensed = True
        ProgramLicensedUser = "Evaluation"
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ProgramLicensed = False
        ProgramLicensedUser = ""
        Me.Close()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim RootKey As String

        RootKey = "HKEY_CURRENT_USER\Software\SSD Console"
        ProgramLicensed = True
        ProgramLicensedUser = Email.Text
        ' Nothing re-checks the key on click; this relies on OK having been enabled only after
        ' CheckKey accepted the e-mail and key pair.
        My.Computer.Registry.SetValue(RootKey, "User", Email.Text)
        My.Computer.Registry.SetValue(RootKey, "License", License.Text)
        Me.Close()
    End Sub

    Private Sub License_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles License.TextChanged
        ' Both fields are passed to CheckKey each time the key text changes, and OK is enabled
        ' only on a true result.
        If CheckKey(Email.Text, License.Text) Then
            OK.Enabled = True
        Else
            OK.Enabled = False
        End If
    End Sub

    Private Sub LicenseForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim eval As Integer

        Email.Text = ""
        License.Text = ""

        OK.Enabled = False
        Cancel.Enabled = True

        eval = EvalTime()

        ' The evaluation button stays enabled only while at least one day remains.
        If eval > 0 Then
            msgLabel.Text = "You have " & EvalTime() & " evaluation day(s) remaining"
            Evaluate.Enabled = True
        Else
            msgLabel.Text = "Your evaluation period has expired"
            Evaluate.Enabled = False
        End If

    End Sub

    Private Function EvalTime() As Integer
        Dim TS, LA As String
        Dim LicenseData As String
        Dim TS2 As Long
        Dim ModifiedDate As Date
        Dim LicenseFile As String
        Dim CurrentDate As Date

        ' GMT time keeps the tick arithmetic and the comparison with the file's UTC access time on
        ' the same basis.
        CurrentDate = My.Computer.Clock.GmtTime()

        TS = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Lorvilin Software", "Active", vbNullString)
        ' A missing machine-wide value makes the current time the start stamp.
        If IsNothing(TS) Then
            TS = CStr(CurrentDate.Ticks)
        End If
        LA = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SSD Console", "Active", vbNullString)

        LicenseFile = Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\" & "ssdc.lic"
        ' Perform a check to see if the 'machine side' last access date is newer than the current (real date)
        If System.IO.File.Exists(LicenseFile) Then
            ModifiedDate = System.IO.File.GetLastAccessTimeUtc(LicenseFile)
            ' A last access time later than now makes the file count as absent. That leads to the
            ' zero-days branch unless the registry copy is also absent.
            If ModifiedDate > CurrentDate Then
                LicenseData = Nothing
            Else
                LicenseData = (System.IO.File.ReadAllText(LicenseFile))
            End If
        Else
            LicenseData = Nothing
        End If

        ' Both stores are empty, so the stamp is written to each and days are counted from it.
        If IsNothing(LA) And IsNothing(LicenseData) Then
            ' No data either in the registry or on the disk - first time use!
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SSD Console", "Active", CStr(TS))
            System.IO.File.WriteAllText(LicenseFile, TS)
            TS2 = CStr(TS)
            ' Calculate the number of days remaining
            TS2 = CurrentDate.Ticks - TS2
            ' Ticks are 100 ns, so there are 10^7 per second. Each Double quotient is rounded back
            ' into the Long. For example, a stamp 864,000,000,000 ticks old gives 86400 s, 1440
            ' min, 24 h and 1 day, leaving CInt(30 - 1) = 29.
            TS2 = (TS2 / (10 ^ 7))                  ' convert to seconds
            TS2 = (TS2 / 60)                        ' convert to minutes
            TS2 = (TS2 / 60)                        ' convert to hours
            TS2 = (TS2 / 24)                        ' convert to days
            EvalTime = CInt(30 - TS2)
            ' Clamped so that more than 30 elapsed days reads as 0 rather than a negative count.
            If EvalTime < 0 Then EvalTime = 0
        ElseIf IsNothing(LA) = False And IsNothing(LicenseData) = False And (LA = LicenseData) Then
            ' Normal operation

            TS2 = CStr(LA)
            ' Calculate the number of days remaining
            TS2 = CurrentDate.Ticks - TS2
            ' Same conversion as the first-run branch, counting from the stored per-user stamp.
            TS2 = (TS2 / (10 ^ 7))                  ' convert to seconds
            TS2 = (TS2 / 60)                        ' convert to minutes
            TS2 = (TS2 / 60)                        ' convert to hours
            TS2 = (TS2 / 24)                        ' convert to days
            EvalTime = CInt(30 - TS2)
            If EvalTime < 0 Then EvalTime = 0
        Else
            ' Any other state ends the evaluation: only one store present, the two stores
            ' disagreeing, or the file rejected by the date check.
            EvalTime = 0
        End If

    End Function
End Class
