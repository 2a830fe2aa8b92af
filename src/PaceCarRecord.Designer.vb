<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaceCarRecord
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaceCarRecord))
        Me.CloseBtn = New System.Windows.Forms.Button
        Me.CarID = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Description = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.StatusText = New System.Windows.Forms.Label
        Me.RecordBtn = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Laps = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.CarID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Laps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CloseBtn
        '
        Me.CloseBtn.Location = New System.Drawing.Point(304, 116)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(67, 23)
        Me.CloseBtn.TabIndex = 0
        Me.CloseBtn.Text = "Close"
        '
        'CarID
        '
        Me.CarID.Location = New System.Drawing.Point(129, 39)
        Me.CarID.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.CarID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.CarID.Name = "CarID"
        Me.CarID.Size = New System.Drawing.Size(67, 20)
        Me.CarID.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.CarID, "Which car do you want to record?")
        Me.CarID.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Car"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Recording Description"
        '
        'Description
        '
        Me.Description.Location = New System.Drawing.Point(129, 13)
        Me.Description.MaxLength = 50
        Me.Description.Name = "Description"
        Me.Description.Size = New System.Drawing.Size(241, 20)
        Me.Description.TabIndex = 8
        Me.ToolTip.SetToolTip(Me.Description, "Enter a description for the recording")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "STATUS:"
        '
        'StatusText
        '
        Me.StatusText.AutoSize = True
        Me.StatusText.Location = New System.Drawing.Point(11, 121)
        Me.StatusText.Name = "StatusText"
        Me.StatusText.Size = New System.Drawing.Size(228, 13)
        Me.StatusText.TabIndex = 10
        Me.StatusText.Text = "The recording will start at the next lap crossing."
        '
        'RecordBtn
        '
        Me.RecordBtn.AccessibleDescription = ""
        Me.RecordBtn.BackgroundImage = CType(resources.GetObject("RecordBtn.BackgroundImage"), System.Drawing.Image)
        Me.RecordBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RecordBtn.Location = New System.Drawing.Point(303, 41)
        Me.RecordBtn.Name = "RecordBtn"
        Me.RecordBtn.Size = New System.Drawing.Size(67, 69)
        Me.RecordBtn.TabIndex = 11
        Me.ToolTip.SetToolTip(Me.RecordBtn, "Start recording")
        Me.RecordBtn.UseVisualStyleBackColor = True
        '
        'Laps
        '
        Me.Laps.Location = New System.Drawing.Point(129, 65)
        Me.Laps.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.Laps.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Laps.Name = "Laps"
        Me.Laps.Size = New System.Drawing.Size(67, 20)
        Me.Laps.TabIndex = 13
        Me.ToolTip.SetToolTip(Me.Laps, "How many laps to record?")
        Me.Laps.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Number of laps"
        '
        'PaceCarRecord
        '
        Me.AcceptButton = Me.CloseBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(383, 149)
        Me.Controls.Add(Me.Laps)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.RecordBtn)
        Me.Controls.Add(Me.StatusText)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Description)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CloseBtn)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CarID)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PaceCarRecord"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Record which car?"
        Me.TopMost = True
        CType(Me.CarID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Laps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CloseBtn As System.Windows.Forms.Button
    Friend WithEvents CarID As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Description As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents StatusText As System.Windows.Forms.Label
    Friend WithEvents RecordBtn As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Laps As System.Windows.Forms.NumericUpDown
End Class
