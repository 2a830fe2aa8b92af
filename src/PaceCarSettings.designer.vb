<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaceCarSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaceCarSettings))
        Me.SpeedBar = New System.Windows.Forms.TrackBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LCEnabled = New System.Windows.Forms.RadioButton
        Me.LCDisabled = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.OKButton = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TargetTime = New System.Windows.Forms.NumericUpDown
        Me.UpdateTime = New System.Windows.Forms.Button
        Me.SpeedText = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ThrottleList = New System.Windows.Forms.ComboBox
        CType(Me.SpeedBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TargetTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SpeedBar
        '
        Me.SpeedBar.Location = New System.Drawing.Point(12, 25)
        Me.SpeedBar.Maximum = 50
        Me.SpeedBar.Minimum = 10
        Me.SpeedBar.Name = "SpeedBar"
        Me.SpeedBar.Size = New System.Drawing.Size(230, 42)
        Me.SpeedBar.SmallChange = 2
        Me.SpeedBar.TabIndex = 0
        Me.SpeedBar.TickFrequency = 2
        Me.SpeedBar.Value = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Slow"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(215, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Fast"
        '
        'LCEnabled
        '
        Me.LCEnabled.AutoSize = True
        Me.LCEnabled.Location = New System.Drawing.Point(15, 98)
        Me.LCEnabled.Name = "LCEnabled"
        Me.LCEnabled.Size = New System.Drawing.Size(64, 17)
        Me.LCEnabled.TabIndex = 3
        Me.LCEnabled.TabStop = True
        Me.LCEnabled.Text = "Enabled"
        Me.LCEnabled.UseVisualStyleBackColor = True
        '
        'LCDisabled
        '
        Me.LCDisabled.AutoSize = True
        Me.LCDisabled.Location = New System.Drawing.Point(15, 121)
        Me.LCDisabled.Name = "LCDisabled"
        Me.LCDisabled.Size = New System.Drawing.Size(66, 17)
        Me.LCDisabled.TabIndex = 4
        Me.LCDisabled.TabStop = True
        Me.LCDisabled.Text = "Disabled"
        Me.LCDisabled.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Lane Change"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(101, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Start Speed"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(251, 182)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(44, 22)
        Me.OKButton.TabIndex = 7
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(142, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Target Lap Time"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(248, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "seconds"
        '
        'TargetTime
        '
        Me.TargetTime.DecimalPlaces = 1
        Me.TargetTime.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.TargetTime.Location = New System.Drawing.Point(145, 121)
        Me.TargetTime.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.TargetTime.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.TargetTime.Name = "TargetTime"
        Me.TargetTime.Size = New System.Drawing.Size(97, 20)
        Me.TargetTime.TabIndex = 11
        Me.TargetTime.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'UpdateTime
        '
        Me.UpdateTime.Location = New System.Drawing.Point(145, 93)
        Me.UpdateTime.Name = "UpdateTime"
        Me.UpdateTime.Size = New System.Drawing.Size(97, 22)
        Me.UpdateTime.TabIndex = 12
        Me.UpdateTime.Text = "Use Best Lap"
        Me.UpdateTime.UseVisualStyleBackColor = True
        '
        'SpeedText
        '
        Me.SpeedText.Location = New System.Drawing.Point(251, 25)
        Me.SpeedText.Name = "SpeedText"
        Me.SpeedText.Size = New System.Drawing.Size(44, 20)
        Me.SpeedText.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 159)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Pace Car Throttle"
        '
        'ThrottleList
        '
        Me.ThrottleList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ThrottleList.FormattingEnabled = True
        Me.ThrottleList.Location = New System.Drawing.Point(12, 182)
        Me.ThrottleList.Name = "ThrottleList"
        Me.ThrottleList.Size = New System.Drawing.Size(230, 21)
        Me.ThrottleList.TabIndex = 15
        '
        'PaceCarSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(307, 216)
        Me.Controls.Add(Me.ThrottleList)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.SpeedText)
        Me.Controls.Add(Me.UpdateTime)
        Me.Controls.Add(Me.TargetTime)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LCDisabled)
        Me.Controls.Add(Me.LCEnabled)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SpeedBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PaceCarSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pace Car Settings"
        CType(Me.SpeedBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TargetTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SpeedBar As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LCEnabled As System.Windows.Forms.RadioButton
    Friend WithEvents LCDisabled As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TargetTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpdateTime As System.Windows.Forms.Button
    Friend WithEvents SpeedText As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ThrottleList As System.Windows.Forms.ComboBox
End Class
