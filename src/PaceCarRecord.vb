''' <summary>
''' A form that records a car's throttle. The record button locks the inputs and starts recording on
''' the car in Cars picked by CarID. SaveRecording unlocks the inputs, then stores, calculates and
''' saves that car's PCThrottle data, and opens PaceCarEdit on the saved row.
''' </summary>
Public Class PaceCarRecord
    
    Private Sub CloseBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub

    Private Sub PaceCarRecord_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.StatusText.Text = "Not recording"
    End Sub

    Private Sub RecordBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecordBtn.Click
        ' Locking CarID keeps its value fixed, so SaveRecording later reads the same entry in Cars
        ' that recording started on.
        Me.Description.Enabled = False
        Me.CarID.Enabled = False
        Me.CloseBtn.Enabled = False
        Me.RecordBtn.Enabled = False
        ' Only Laps values 1 and 2 start a recording: 1 passes False and 2 passes True.
        Select Case Me.Laps.Value
            Case 1
                Cars(CInt(Me.CarID.Value)).StartThrottleRecording(False)
            Case 2
                Cars(CInt(Me.CarID.Value)).StartThrottleRecording(True)
        End Select
        Me.StatusText.Text = "Waiting for start of first lap"
    End Sub

    Public Sub SaveRecording()
        'Save and calculate the data
        Me.CloseBtn.Enabled = True
        Me.RecordBtn.Enabled = True
        Me.Description.Enabled = True
        Me.CarID.Enabled = True
        With Cars(CInt(Me.CarID.Value))
            .PCThrottle.Description = Me.Description.Text
            .PCThrottle.Calculate()
            .PCThrottle.Save(True)

            'Edit the details, selected once Show's Load has selected car 1
            PaceCarEdit.TopMost = True
            PaceCarEdit.Show()
            PaceCarEdit.SelectPaceCar(Me.CarID.Value, .PCThrottle.dRowID)
            ' The description is cleared only after it has been copied into PCThrottle and saved.
            Me.Description.Text = ""
        End With
    End Sub

End Class
