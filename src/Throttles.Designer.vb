<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Throttles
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Throttles))
        Me.Throttle1 = New GMS.Instruments.AGauge.AutomobileGauges
        Me.Throttle2 = New GMS.Instruments.AGauge.AutomobileGauges
        Me.Throttle3 = New GMS.Instruments.AGauge.AutomobileGauges
        Me.Throttle4 = New GMS.Instruments.AGauge.AutomobileGauges
        Me.Throttle5 = New GMS.Instruments.AGauge.AutomobileGauges
        Me.Throttle6 = New GMS.Instruments.AGauge.AutomobileGauges
        Me.Brake1 = New GMS.Instruments.LED.LED
        Me.ImageCollection1 = New GMS.Instruments.Common.ImageCollection
        Me.Brake2 = New GMS.Instruments.LED.LED
        Me.Brake3 = New GMS.Instruments.LED.LED
        Me.Brake4 = New GMS.Instruments.LED.LED
        Me.Brake5 = New GMS.Instruments.LED.LED
        Me.Brake6 = New GMS.Instruments.LED.LED
        Me.LChange1 = New GMS.Instruments.LED.LED
        Me.LChange2 = New GMS.Instruments.LED.LED
        Me.LChange3 = New GMS.Instruments.LED.LED
        Me.LChange4 = New GMS.Instruments.LED.LED
        Me.LChange5 = New GMS.Instruments.LED.LED
        Me.LChange6 = New GMS.Instruments.LED.LED
        CType(Me.Brake1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Brake2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Brake3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Brake4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Brake5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Brake6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LChange1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LChange2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LChange3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LChange4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LChange5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LChange6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Throttle1
        '
        Me.Throttle1.CaptionColor = System.Drawing.Color.White
        Me.Throttle1.GaugeType = GMS.Instruments.AGauge.GaugeType.Automobile
        Me.Throttle1.Location = New System.Drawing.Point(12, 12)
        Me.Throttle1.MouseControl = False
        Me.Throttle1.Name = "Throttle1"
        Me.Throttle1.NeedleColor = System.Drawing.Color.White
        Me.Throttle1.Size = New System.Drawing.Size(120, 120)
        Me.Throttle1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        Me.Throttle1.TabIndex = 126
        Me.Throttle1.TickColor = System.Drawing.Color.White
        Me.Throttle1.Value = 0.0R
        '
        'Throttle2
        '
        Me.Throttle2.CaptionColor = System.Drawing.Color.White
        Me.Throttle2.GaugeType = GMS.Instruments.AGauge.GaugeType.Automobile
        Me.Throttle2.Location = New System.Drawing.Point(138, 12)
        Me.Throttle2.MouseControl = False
        Me.Throttle2.Name = "Throttle2"
        Me.Throttle2.NeedleColor = System.Drawing.Color.White
        Me.Throttle2.Size = New System.Drawing.Size(120, 120)
        Me.Throttle2.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        Me.Throttle2.TabIndex = 127
        Me.Throttle2.TickColor = System.Drawing.Color.White
        Me.Throttle2.Value = 0.0R
        '
        'Throttle3
        '
        Me.Throttle3.CaptionColor = System.Drawing.Color.White
        Me.Throttle3.GaugeType = GMS.Instruments.AGauge.GaugeType.Automobile
        Me.Throttle3.Location = New System.Drawing.Point(264, 12)
        Me.Throttle3.MouseControl = False
        Me.Throttle3.Name = "Throttle3"
        Me.Throttle3.NeedleColor = System.Drawing.Color.White
        Me.Throttle3.Size = New System.Drawing.Size(120, 120)
        Me.Throttle3.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        Me.Throttle3.TabIndex = 128
        Me.Throttle3.TickColor = System.Drawing.Color.White
        Me.Throttle3.Value = 0.0R
        '
        'Throttle4
        '
        Me.Throttle4.CaptionColor = System.Drawing.Color.White
        Me.Throttle4.GaugeType = GMS.Instruments.AGauge.GaugeType.Automobile
        Me.Throttle4.Location = New System.Drawing.Point(390, 12)
        Me.Throttle4.MouseControl = False
        Me.Throttle4.Name = "Throttle4"
        Me.Throttle4.NeedleColor = System.Drawing.Color.White
        Me.Throttle4.Size = New System.Drawing.Size(120, 120)
        Me.Throttle4.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        Me.Throttle4.TabIndex = 129
        Me.Throttle4.TickColor = System.Drawing.Color.White
        Me.Throttle4.Value = 0.0R
        '
        'Throttle5
        '
        Me.Throttle5.CaptionColor = System.Drawing.Color.White
        Me.Throttle5.GaugeType = GMS.Instruments.AGauge.GaugeType.Automobile
        Me.Throttle5.Location = New System.Drawing.Point(516, 12)
        Me.Throttle5.MouseControl = False
        Me.Throttle5.Name = "Throttle5"
        Me.Throttle5.NeedleColor = System.Drawing.Color.White
        Me.Throttle5.Size = New System.Drawing.Size(120, 120)
        Me.Throttle5.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        Me.Throttle5.TabIndex = 130
        Me.Throttle5.TickColor = System.Drawing.Color.White
        Me.Throttle5.Value = 0.0R
        '
        'Throttle6
        '
        Me.Throttle6.CaptionColor = System.Drawing.Color.White
        Me.Throttle6.GaugeType = GMS.Instruments.AGauge.GaugeType.Automobile
        Me.Throttle6.Location = New System.Drawing.Point(642, 12)
        Me.Throttle6.MouseControl = False
        Me.Throttle6.Name = "Throttle6"
        Me.Throttle6.NeedleColor = System.Drawing.Color.White
        Me.Throttle6.Size = New System.Drawing.Size(120, 120)
        Me.Throttle6.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        Me.Throttle6.TabIndex = 131
        Me.Throttle6.TickColor = System.Drawing.Color.White
        Me.Throttle6.Value = 0.0R
        '
        'Brake1
        '
        Me.Brake1.BackColor = System.Drawing.Color.Black
        Me.Brake1.Images = Me.ImageCollection1
        Me.Brake1.Location = New System.Drawing.Point(12, 135)
        Me.Brake1.Name = "Brake1"
        Me.Brake1.Size = New System.Drawing.Size(26, 28)
        Me.Brake1.TabIndex = 132
        Me.Brake1.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Circle)
        Me.Brake1.LEDs.UpdateItem(0, "Style1")
        '
        'ImageCollection1
        '
        Me.ImageCollection1.DataStream = CType(resources.GetObject("ImageCollection1.DataStream"), GMS.Instruments.Common.XMLDataType)
        '
        'Brake2
        '
        Me.Brake2.BackColor = System.Drawing.Color.Black
        Me.Brake2.Images = Me.ImageCollection1
        Me.Brake2.Location = New System.Drawing.Point(138, 135)
        Me.Brake2.Name = "Brake2"
        Me.Brake2.Size = New System.Drawing.Size(26, 28)
        Me.Brake2.TabIndex = 133
        Me.Brake2.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Circle)
        Me.Brake2.LEDs.UpdateItem(0, "Style1")
        '
        'Brake3
        '
        Me.Brake3.BackColor = System.Drawing.Color.Black
        Me.Brake3.Images = Me.ImageCollection1
        Me.Brake3.Location = New System.Drawing.Point(264, 135)
        Me.Brake3.Name = "Brake3"
        Me.Brake3.Size = New System.Drawing.Size(26, 28)
        Me.Brake3.TabIndex = 134
        Me.Brake3.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Circle)
        Me.Brake3.LEDs.UpdateItem(0, "Style1")
        '
        'Brake4
        '
        Me.Brake4.BackColor = System.Drawing.Color.Black
        Me.Brake4.Images = Me.ImageCollection1
        Me.Brake4.Location = New System.Drawing.Point(390, 135)
        Me.Brake4.Name = "Brake4"
        Me.Brake4.Size = New System.Drawing.Size(26, 28)
        Me.Brake4.TabIndex = 135
        Me.Brake4.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Circle)
        Me.Brake4.LEDs.UpdateItem(0, "Style1")
        '
        'Brake5
        '
        Me.Brake5.BackColor = System.Drawing.Color.Black
        Me.Brake5.Images = Me.ImageCollection1
        Me.Brake5.Location = New System.Drawing.Point(516, 135)
        Me.Brake5.Name = "Brake5"
        Me.Brake5.Size = New System.Drawing.Size(26, 28)
        Me.Brake5.TabIndex = 136
        Me.Brake5.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Circle)
        Me.Brake5.LEDs.UpdateItem(0, "Style1")
        '
        'Brake6
        '
        Me.Brake6.BackColor = System.Drawing.Color.Black
        Me.Brake6.Images = Me.ImageCollection1
        Me.Brake6.Location = New System.Drawing.Point(642, 135)
        Me.Brake6.Name = "Brake6"
        Me.Brake6.Size = New System.Drawing.Size(26, 28)
        Me.Brake6.TabIndex = 137
        Me.Brake6.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Circle)
        Me.Brake6.LEDs.UpdateItem(0, "Style1")
        '
        'LChange1
        '
        Me.LChange1.BackColor = System.Drawing.Color.Black
        Me.LChange1.Images = Me.ImageCollection1
        Me.LChange1.Location = New System.Drawing.Point(106, 135)
        Me.LChange1.Name = "LChange1"
        Me.LChange1.Size = New System.Drawing.Size(26, 28)
        Me.LChange1.TabIndex = 138
        Me.LChange1.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Yellow, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Circle)
        Me.LChange1.LEDs.UpdateItem(0, "Style1")
        '
        'LChange2
        '
        Me.LChange2.BackColor = System.Drawing.Color.Black
        Me.LChange2.Images = Me.ImageCollection1
        Me.LChange2.Location = New System.Drawing.Point(232, 135)
        Me.LChange2.Name = "LChange2"
        Me.LChange2.Size = New System.Drawing.Size(26, 28)
        Me.LChange2.TabIndex = 139
        Me.LChange2.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Yellow, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Circle)
        Me.LChange2.LEDs.UpdateItem(0, "Style1")
        '
        'LChange3
        '
        Me.LChange3.BackColor = System.Drawing.Color.Black
        Me.LChange3.Images = Me.ImageCollection1
        Me.LChange3.Location = New System.Drawing.Point(358, 135)
        Me.LChange3.Name = "LChange3"
        Me.LChange3.Size = New System.Drawing.Size(26, 28)
        Me.LChange3.TabIndex = 140
        Me.LChange3.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Yellow, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Circle)
        Me.LChange3.LEDs.UpdateItem(0, "Style1")
        '
        'LChange4
        '
        Me.LChange4.BackColor = System.Drawing.Color.Black
        Me.LChange4.Images = Me.ImageCollection1
        Me.LChange4.Location = New System.Drawing.Point(484, 135)
        Me.LChange4.Name = "LChange4"
        Me.LChange4.Size = New System.Drawing.Size(26, 28)
        Me.LChange4.TabIndex = 141
        Me.LChange4.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Yellow, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Circle)
        Me.LChange4.LEDs.UpdateItem(0, "Style1")
        '
        'LChange5
        '
        Me.LChange5.BackColor = System.Drawing.Color.Black
        Me.LChange5.Images = Me.ImageCollection1
        Me.LChange5.Location = New System.Drawing.Point(610, 135)
        Me.LChange5.Name = "LChange5"
        Me.LChange5.Size = New System.Drawing.Size(26, 28)
        Me.LChange5.TabIndex = 142
        Me.LChange5.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Yellow, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Circle)
        Me.LChange5.LEDs.UpdateItem(0, "Style1")
        '
        'LChange6
        '
        Me.LChange6.BackColor = System.Drawing.Color.Black
        Me.LChange6.Images = Me.ImageCollection1
        Me.LChange6.Location = New System.Drawing.Point(736, 135)
        Me.LChange6.Name = "LChange6"
        Me.LChange6.Size = New System.Drawing.Size(26, 28)
        Me.LChange6.TabIndex = 143
        Me.LChange6.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Yellow, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Circle)
        Me.LChange6.LEDs.UpdateItem(0, "Style1")
        '
        'Throttles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(774, 179)
        Me.Controls.Add(Me.LChange6)
        Me.Controls.Add(Me.LChange5)
        Me.Controls.Add(Me.LChange4)
        Me.Controls.Add(Me.LChange3)
        Me.Controls.Add(Me.LChange2)
        Me.Controls.Add(Me.LChange1)
        Me.Controls.Add(Me.Brake6)
        Me.Controls.Add(Me.Brake5)
        Me.Controls.Add(Me.Brake4)
        Me.Controls.Add(Me.Brake3)
        Me.Controls.Add(Me.Brake2)
        Me.Controls.Add(Me.Brake1)
        Me.Controls.Add(Me.Throttle6)
        Me.Controls.Add(Me.Throttle5)
        Me.Controls.Add(Me.Throttle4)
        Me.Controls.Add(Me.Throttle3)
        Me.Controls.Add(Me.Throttle2)
        Me.Controls.Add(Me.Throttle1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Throttles"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Throttles"
        CType(Me.Brake1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Brake2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Brake3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Brake4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Brake5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Brake6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LChange1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LChange2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LChange3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LChange4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LChange5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LChange6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Throttle1 As GMS.Instruments.AGauge.AutomobileGauges
    Friend WithEvents Throttle2 As GMS.Instruments.AGauge.AutomobileGauges
    Friend WithEvents Throttle3 As GMS.Instruments.AGauge.AutomobileGauges
    Friend WithEvents Throttle4 As GMS.Instruments.AGauge.AutomobileGauges
    Friend WithEvents Throttle5 As GMS.Instruments.AGauge.AutomobileGauges
    Friend WithEvents Throttle6 As GMS.Instruments.AGauge.AutomobileGauges
    Friend WithEvents Brake1 As GMS.Instruments.LED.LED
    Friend WithEvents ImageCollection1 As GMS.Instruments.Common.ImageCollection
    Friend WithEvents Brake2 As GMS.Instruments.LED.LED
    Friend WithEvents Brake3 As GMS.Instruments.LED.LED
    Friend WithEvents Brake4 As GMS.Instruments.LED.LED
    Friend WithEvents Brake5 As GMS.Instruments.LED.LED
    Friend WithEvents Brake6 As GMS.Instruments.LED.LED
    Friend WithEvents LChange1 As GMS.Instruments.LED.LED
    Friend WithEvents LChange2 As GMS.Instruments.LED.LED
    Friend WithEvents LChange3 As GMS.Instruments.LED.LED
    Friend WithEvents LChange4 As GMS.Instruments.LED.LED
    Friend WithEvents LChange5 As GMS.Instruments.LED.LED
    Friend WithEvents LChange6 As GMS.Instruments.LED.LED
End Class
