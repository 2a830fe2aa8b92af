Option Explicit On

Public Class PaceCarSettings

    ''' <summary>
    ''' The event handlers use this field, so it must be set before any control value is assigned.
    ''' </summary>
    Private car As Car

    Public Sub GetSettings(ByVal c As Car, ByVal cID As Integer, ByVal tID As Integer)

        ' Get the settings for this car

        car = c
        car.LoadPaceCarSettings(cID, tID)

        ' Get the throttle list
        UpdateThrottleList()

        ' Set the start throttle
        If (car.PCStartThrottle >= SpeedBar.Minimum And car.PCStartThrottle <= SpeedBar.Maximum) Then
            SpeedBar.Value = car.PCStartThrottle
        Else
            SpeedBar.Value = SpeedBar.Minimum
        End If
        SpeedText.Text = SpeedBar.Value

        ' Set lane changes
        If (car.PCLaneChange) Then
            LCEnabled.Checked = True
        Else
            LCDisabled.Checked = True
        End If

        ' Set target time
        Dim v As Decimal
        ' Milliseconds to seconds, clamped to 2–30. For example, 12345 ms becomes 12.345 s, and
        ' 45000 ms becomes 30.
        v = car.PCTargetLapTime / 1000
        If (v > TargetTime.Maximum) Then v = TargetTime.Maximum
        If (v < TargetTime.Minimum) Then v = TargetTime.Minimum
        TargetTime.Value = v

        ' Set the selected item for the throttle
        SetListID(ThrottleList, car.PCThrottle.dRowID)

        ' Update title
        Me.Text = "Pace Car Settings for Car ID #" & car.ID

        ' Update with the serial port
        MainPB.EnablePaceCar(car)
        ' Sent explicitly because assigning a value the bar already holds (the minimum, 10) raises
        ' no ValueChanged event.
        MainPB.SetPaceCarSpeed(car, SpeedBar.Value)
        ' Needed because checking LCDisabled on a fresh form never raises
        ' LCEnabled.CheckedChanged.
        MainPB.SetPaceCarLC(car, LCEnabled.Checked)

        ' Show the dialog
        Me.TopMost = True
        ' ShowDialog blocks until the form closes, so the save below runs however the dialog was
        ' closed, with whatever the controls hold then.
        Me.ShowDialog()

        ' Save the pace car settings and upload to the car
        car.PCLaneChange = LCEnabled.Checked
        car.PCStartThrottle = SpeedBar.Value
        ' Seconds back to milliseconds. For example, 12.3 becomes 12300.
        car.PCTargetLapTime = CLng(TargetTime.Value * 1000)
        car.PCThrottle.Load(GetListID(ThrottleList))
        car.SavePaceCarSettings(cID, tID)

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub SpeedBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedBar.ValueChanged

        ' Update the speed
        MainPB.SetPaceCarSpeed(car, SpeedBar.Value)
        SpeedText.Text = SpeedBar.Value

    End Sub

    Private Sub LCEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LCEnabled.CheckedChanged

        ' Update the lane change setting

        MainPB.SetPaceCarLC(car, LCEnabled.Checked)

    End Sub

    Private Sub UpdateTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateTime.Click

        ' Update the target to be the best lap time
        Dim v As Decimal
        v = car.BestLapTime / 1000
        If (v > TargetTime.Maximum) Then v = TargetTime.Maximum
        If (v < TargetTime.Minimum) Then v = TargetTime.Minimum
        TargetTime.Value = v

    End Sub

    Private Sub SpeedText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeedText.TextChanged

        ' If numeric, then set the speed bar
        If (IsNumeric(SpeedText.Text)) Then
            ' Range check comes first because assigning a value outside 10–50 to the TrackBar
            ' throws. CInt rounds half to even, so "12.5" becomes 12, and the bar's handler then
            ' rewrites the text to "12".
            If (CDbl(SpeedText.Text) <= SpeedBar.Maximum And CDbl(SpeedText.Text) >= SpeedBar.Minimum) Then
                SpeedBar.Value = CInt(SpeedText.Text)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Entry 0, "Constant Throttle", always comes first, so a saved row ID of 0 selects it.
    ''' </summary>
    Private Sub UpdateThrottleList()

        ' Read any new throttles
        ' First, clear the throttle list
        ThrottleList.Items.Clear()
        ' Create a new list item
        Dim NewItem As New myListItem(0, "Constant Throttle")
        ' Add to the throttle list
        ThrottleList.Items.Add(NewItem)
        Dim MyConnection As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MySettings.DBFile)
        MyConnection.Open()
        If MyConnection.State = ConnectionState.Open Then
            ' It's open
        End If
        Dim MyAdapter As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM PaceThrottle ORDER BY Name", MyConnection)
        Dim MyTable As DataTable = New DataTable
        MyAdapter.Fill(MyTable)
        For i As Integer = 0 To MyTable.Rows.Count - 1
            ' Create a new list item
            NewItem = New myListItem(CInt(MyTable.Rows(i).Item("ID")), CStr(MyTable.Rows(i).Item("Name")))
            ' Add to the throttle list
            ThrottleList.Items.Add(NewItem)
        Next i
        MyTable.Dispose()
        MyAdapter.Dispose()
        ' Now, close the connection
        MyConnection.Close()
        MyConnection.Dispose()

    End Sub

    Private Sub SetListID(ByVal mylist As ComboBox, ByVal id As Integer)

        ' Set an item in a particular drop down list with a certain ID

        mylist.Text = ""
        ' If there are items in the list, then try to find the id
        If (id >= 0) Then
            For i As Integer = 0 To mylist.Items.Count - 1
                ' Late-bound; every item must be a myListItem.
                If mylist.Items(i).ID = id Then
                    mylist.SelectedIndex = i
                    Exit Sub
                End If
            Next
        End If
        ' If you get here, then you didn't find anything
        mylist.SelectedIndex = -1

    End Sub

    Private Function GetListID(ByVal mylist As ComboBox) As Integer

        ' Get the ID from a list pointed to by the index
        If mylist.SelectedIndex >= 0 Then
            ' Returns -1 when nothing is selected.
            Return mylist.SelectedItem.ID
        Else
            Return -1
        End If

    End Function

    Private Class myListItem
        Public ID As Integer
        Public Name As String
        ' Here is the constructor
        Public Sub New(ByVal i As Integer, ByVal n As String)
            ID = i
            Name = n
        End Sub
        ' Here is the key part: the list shows the name
        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

End Class
