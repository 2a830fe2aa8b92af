<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaceCarEdit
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaceCarEdit))
        Me.ThrottleChart = New ZedGraph.ZedGraphControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.CarID = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ThrottleList = New System.Windows.Forms.ComboBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShiftDownBtn = New System.Windows.Forms.Button
        Me.ShiftUpBtn = New System.Windows.Forms.Button
        Me.CopyBtn = New System.Windows.Forms.Button
        Me.DeleteBtn = New System.Windows.Forms.Button
        Me.SaveBtn = New System.Windows.Forms.Button
        Me.StopBtn = New System.Windows.Forms.Button
        Me.PlayBtn = New System.Windows.Forms.Button
        Me.NewBtn = New System.Windows.Forms.Button
        Me.GraphTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Label8 = New System.Windows.Forms.Label
        CType(Me.CarID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ThrottleChart
        '
        Me.ThrottleChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThrottleChart.Location = New System.Drawing.Point(12, 107)
        Me.ThrottleChart.Name = "ThrottleChart"
        Me.ThrottleChart.ScrollGrace = 0
        Me.ThrottleChart.ScrollMaxX = 0
        Me.ThrottleChart.ScrollMaxY = 0
        Me.ThrottleChart.ScrollMaxY2 = 0
        Me.ThrottleChart.ScrollMinX = 0
        Me.ThrottleChart.ScrollMinY = 0
        Me.ThrottleChart.ScrollMinY2 = 0
        Me.ThrottleChart.Size = New System.Drawing.Size(738, 404)
        Me.ThrottleChart.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(443, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Usage Notes:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(443, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(219, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Use the mouse to drag graph points vertically"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(443, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(285, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "CTRL key + mouse to pan the chart left/right and up/down"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(443, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(307, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Use the blue guides (by the Y Axis) to change a range of values"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label5.Location = New System.Drawing.Point(443, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(201, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Select an area with the mouse to zoom in"
        '
        'CarID
        '
        Me.CarID.Location = New System.Drawing.Point(41, 69)
        Me.CarID.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.CarID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.CarID.Name = "CarID"
        Me.CarID.Size = New System.Drawing.Size(57, 20)
        Me.CarID.TabIndex = 10
        Me.ToolTip.SetToolTip(Me.CarID, "The car ID to use for replay")
        Me.CarID.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Car"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(104, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Throttle"
        '
        'ThrottleList
        '
        Me.ThrottleList.FormattingEnabled = True
        Me.ThrottleList.Location = New System.Drawing.Point(150, 69)
        Me.ThrottleList.Name = "ThrottleList"
        Me.ThrottleList.Size = New System.Drawing.Size(289, 21)
        Me.ThrottleList.TabIndex = 13
        Me.ToolTip.SetToolTip(Me.ThrottleList, "Which pace car throttle do you want to edit?")
        '
        'ShiftDownBtn
        '
        Me.ShiftDownBtn.BackgroundImage = My.Resources.Resources.ShiftDown
        Me.ShiftDownBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ShiftDownBtn.Location = New System.Drawing.Point(334, 9)
        Me.ShiftDownBtn.Name = "ShiftDownBtn"
        Me.ShiftDownBtn.Size = New System.Drawing.Size(40, 40)
        Me.ShiftDownBtn.TabIndex = 18
        Me.ToolTip.SetToolTip(Me.ShiftDownBtn, "Shift the curve down by 1 point")
        Me.ShiftDownBtn.UseVisualStyleBackColor = True
        '
        'ShiftUpBtn
        '
        Me.ShiftUpBtn.BackgroundImage = My.Resources.Resources.ShiftUp
        Me.ShiftUpBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ShiftUpBtn.Location = New System.Drawing.Point(288, 9)
        Me.ShiftUpBtn.Name = "ShiftUpBtn"
        Me.ShiftUpBtn.Size = New System.Drawing.Size(40, 40)
        Me.ShiftUpBtn.TabIndex = 17
        Me.ToolTip.SetToolTip(Me.ShiftUpBtn, "Shift the curve up by 1 point")
        Me.ShiftUpBtn.UseVisualStyleBackColor = True
        '
        'CopyBtn
        '
        Me.CopyBtn.BackgroundImage = My.Resources.Resources.FileCopy
        Me.CopyBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CopyBtn.Location = New System.Drawing.Point(58, 9)
        Me.CopyBtn.Name = "CopyBtn"
        Me.CopyBtn.Size = New System.Drawing.Size(40, 40)
        Me.CopyBtn.TabIndex = 16
        Me.ToolTip.SetToolTip(Me.CopyBtn, "Duplicate the current pace car throttle")
        Me.CopyBtn.UseVisualStyleBackColor = True
        '
        'DeleteBtn
        '
        Me.DeleteBtn.BackgroundImage = My.Resources.Resources.FileDelete
        Me.DeleteBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.DeleteBtn.Location = New System.Drawing.Point(150, 9)
        Me.DeleteBtn.Name = "DeleteBtn"
        Me.DeleteBtn.Size = New System.Drawing.Size(40, 40)
        Me.DeleteBtn.TabIndex = 15
        Me.ToolTip.SetToolTip(Me.DeleteBtn, "Delete the current pace car throttle")
        Me.DeleteBtn.UseVisualStyleBackColor = True
        '
        'SaveBtn
        '
        Me.SaveBtn.BackgroundImage = CType(resources.GetObject("SaveBtn.BackgroundImage"), System.Drawing.Image)
        Me.SaveBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SaveBtn.Location = New System.Drawing.Point(104, 9)
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.Size = New System.Drawing.Size(40, 40)
        Me.SaveBtn.TabIndex = 3
        Me.ToolTip.SetToolTip(Me.SaveBtn, "Save the current pace car throttle")
        Me.SaveBtn.UseVisualStyleBackColor = True
        '
        'StopBtn
        '
        Me.StopBtn.BackgroundImage = CType(resources.GetObject("StopBtn.BackgroundImage"), System.Drawing.Image)
        Me.StopBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.StopBtn.Location = New System.Drawing.Point(242, 9)
        Me.StopBtn.Name = "StopBtn"
        Me.StopBtn.Size = New System.Drawing.Size(40, 40)
        Me.StopBtn.TabIndex = 2
        Me.ToolTip.SetToolTip(Me.StopBtn, "Stop the pace car")
        Me.StopBtn.UseVisualStyleBackColor = True
        '
        'PlayBtn
        '
        Me.PlayBtn.BackgroundImage = CType(resources.GetObject("PlayBtn.BackgroundImage"), System.Drawing.Image)
        Me.PlayBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PlayBtn.Location = New System.Drawing.Point(196, 9)
        Me.PlayBtn.Name = "PlayBtn"
        Me.PlayBtn.Size = New System.Drawing.Size(40, 40)
        Me.PlayBtn.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.PlayBtn, "Start the pace car")
        Me.PlayBtn.UseVisualStyleBackColor = True
        '
        'NewBtn
        '
        Me.NewBtn.BackgroundImage = My.Resources.Resources.FileEdit
        Me.NewBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.NewBtn.Location = New System.Drawing.Point(12, 9)
        Me.NewBtn.Name = "NewBtn"
        Me.NewBtn.Size = New System.Drawing.Size(40, 40)
        Me.NewBtn.TabIndex = 19
        Me.ToolTip.SetToolTip(Me.NewBtn, "Create a new throttle")
        Me.NewBtn.UseVisualStyleBackColor = True
        '
        'GraphTimer
        '
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label8.Location = New System.Drawing.Point(443, 78)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(276, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Right click on the data points to enable controller buttons"
        '
        'PaceCarEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(762, 523)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NewBtn)
        Me.Controls.Add(Me.ShiftDownBtn)
        Me.Controls.Add(Me.ShiftUpBtn)
        Me.Controls.Add(Me.CopyBtn)
        Me.Controls.Add(Me.DeleteBtn)
        Me.Controls.Add(Me.ThrottleList)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CarID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SaveBtn)
        Me.Controls.Add(Me.StopBtn)
        Me.Controls.Add(Me.PlayBtn)
        Me.Controls.Add(Me.ThrottleChart)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(770, 550)
        Me.Name = "PaceCarEdit"
        Me.Text = "Pace Car Editor"
        CType(Me.CarID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ThrottleChart As ZedGraph.ZedGraphControl
    Friend WithEvents PlayBtn As System.Windows.Forms.Button
    Friend WithEvents StopBtn As System.Windows.Forms.Button
    Friend WithEvents SaveBtn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CarID As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ThrottleList As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents DeleteBtn As System.Windows.Forms.Button
    Friend WithEvents CopyBtn As System.Windows.Forms.Button
    Friend WithEvents GraphTimer As System.Windows.Forms.Timer
    Friend WithEvents ShiftUpBtn As System.Windows.Forms.Button
    Friend WithEvents ShiftDownBtn As System.Windows.Forms.Button
    Friend WithEvents NewBtn As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
