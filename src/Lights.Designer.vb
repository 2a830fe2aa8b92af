<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Lights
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Lights))
        Me.Green1 = New GMS.Instruments.LED.LED
        Me.Red3 = New GMS.Instruments.LED.LED
        Me.Red2 = New GMS.Instruments.LED.LED
        Me.Red1 = New GMS.Instruments.LED.LED
        Me.StartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ImageCollection1 = New GMS.Instruments.Common.ImageCollection
        Me.Red4 = New GMS.Instruments.LED.LED
        Me.Red5 = New GMS.Instruments.LED.LED
        Me.EndTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TrackCallTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Amber1 = New GMS.Instruments.LED.LED
        Me.Green2 = New GMS.Instruments.LED.LED
        Me.Amber2 = New GMS.Instruments.LED.LED
        Me.RunTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Green3 = New GMS.Instruments.LED.LED
        CType(Me.Green1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Amber1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Green2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Amber2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Green3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Green1
        '
        Me.Green1.BackColor = System.Drawing.Color.Black
        Me.Green1.Location = New System.Drawing.Point(19, 18)
        Me.Green1.Name = "Green1"
        Me.Green1.Orientation = GMS.Instruments.Common.DisplayOrientation.UpSide
        Me.Green1.Size = New System.Drawing.Size(92, 96)
        Me.Green1.TabIndex = 0
        Me.Green1.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.DarkRed, GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Green1.Styles.Create("Style2", "[none]", "[none]", System.Drawing.Color.LimeGreen, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Green1.LEDs.UpdateItem(0, "Style2")
        '
        'Red3
        '
        Me.Red3.BackColor = System.Drawing.Color.Black
        Me.Red3.Location = New System.Drawing.Point(212, 120)
        Me.Red3.Name = "Red3"
        Me.Red3.Orientation = GMS.Instruments.Common.DisplayOrientation.UpSide
        Me.Red3.Size = New System.Drawing.Size(88, 94)
        Me.Red3.TabIndex = 1
        Me.Red3.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Red3.Styles.Create("Style2", "[none]", "[none]", System.Drawing.Color.Lime, System.Drawing.Color.DarkGreen, GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Red3.LEDs.UpdateItem(0, "Style1")
        '
        'Red2
        '
        Me.Red2.BackColor = System.Drawing.Color.Black
        Me.Red2.Location = New System.Drawing.Point(117, 120)
        Me.Red2.Name = "Red2"
        Me.Red2.Orientation = GMS.Instruments.Common.DisplayOrientation.UpSide
        Me.Red2.Size = New System.Drawing.Size(89, 94)
        Me.Red2.TabIndex = 2
        Me.Red2.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Red2.Styles.Create("Style2", "[none]", "[none]", System.Drawing.Color.Lime, System.Drawing.Color.DarkGreen, GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Red2.LEDs.UpdateItem(0, "Style1")
        '
        'Red1
        '
        Me.Red1.BackColor = System.Drawing.Color.Black
        Me.Red1.Location = New System.Drawing.Point(19, 120)
        Me.Red1.Name = "Red1"
        Me.Red1.Orientation = GMS.Instruments.Common.DisplayOrientation.UpSide
        Me.Red1.Size = New System.Drawing.Size(92, 94)
        Me.Red1.TabIndex = 3
        Me.Red1.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Red1.Styles.Create("Style2", "[none]", "[none]", System.Drawing.Color.Lime, System.Drawing.Color.DarkGreen, GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Red1.LEDs.UpdateItem(0, "Style1")
        '
        'StartTimer
        '
        '
        'ImageCollection1
        '
        Me.ImageCollection1.DataStream = CType(resources.GetObject("ImageCollection1.DataStream"), GMS.Instruments.Common.XMLDataType)
        '
        'Red4
        '
        Me.Red4.BackColor = System.Drawing.Color.Black
        Me.Red4.Location = New System.Drawing.Point(306, 121)
        Me.Red4.Name = "Red4"
        Me.Red4.Orientation = GMS.Instruments.Common.DisplayOrientation.UpSide
        Me.Red4.Size = New System.Drawing.Size(88, 93)
        Me.Red4.TabIndex = 4
        Me.Red4.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Red4.Styles.Create("Style2", "[none]", "[none]", System.Drawing.Color.Lime, System.Drawing.Color.DarkGreen, GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Red4.LEDs.UpdateItem(0, "Style1")
        '
        'Red5
        '
        Me.Red5.BackColor = System.Drawing.Color.Black
        Me.Red5.Location = New System.Drawing.Point(400, 120)
        Me.Red5.Name = "Red5"
        Me.Red5.Orientation = GMS.Instruments.Common.DisplayOrientation.UpSide
        Me.Red5.Size = New System.Drawing.Size(88, 94)
        Me.Red5.TabIndex = 5
        Me.Red5.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Red5.Styles.Create("Style2", "[none]", "[none]", System.Drawing.Color.Lime, System.Drawing.Color.DarkGreen, GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Red5.LEDs.UpdateItem(0, "Style1")
        '
        'EndTimer
        '
        '
        'TrackCallTimer
        '
        '
        'Amber1
        '
        Me.Amber1.BackColor = System.Drawing.Color.Black
        Me.Amber1.Location = New System.Drawing.Point(110, 18)
        Me.Amber1.Name = "Amber1"
        Me.Amber1.Orientation = GMS.Instruments.Common.DisplayOrientation.UpSide
        Me.Amber1.Size = New System.Drawing.Size(92, 100)
        Me.Amber1.TabIndex = 6
        Me.Amber1.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.DarkRed, GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Amber1.Styles.Create("Style2", "[none]", "[none]", System.Drawing.Color.LimeGreen, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Amber1.Styles.Create("Style3", "[none]", "[none]", System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Amber1.LEDs.UpdateItem(0, "Style3")
        '
        'Green2
        '
        Me.Green2.BackColor = System.Drawing.Color.Black
        Me.Green2.Location = New System.Drawing.Point(208, 19)
        Me.Green2.Name = "Green2"
        Me.Green2.Orientation = GMS.Instruments.Common.DisplayOrientation.UpSide
        Me.Green2.Size = New System.Drawing.Size(92, 96)
        Me.Green2.TabIndex = 7
        Me.Green2.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.DarkRed, GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Green2.Styles.Create("Style2", "[none]", "[none]", System.Drawing.Color.LimeGreen, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Green2.LEDs.UpdateItem(0, "Style2")
        '
        'Amber2
        '
        Me.Amber2.BackColor = System.Drawing.Color.Black
        Me.Amber2.Location = New System.Drawing.Point(306, 19)
        Me.Amber2.Name = "Amber2"
        Me.Amber2.Orientation = GMS.Instruments.Common.DisplayOrientation.UpSide
        Me.Amber2.Size = New System.Drawing.Size(85, 96)
        Me.Amber2.TabIndex = 8
        Me.Amber2.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.DarkRed, GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Amber2.Styles.Create("Style2", "[none]", "[none]", System.Drawing.Color.LimeGreen, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Amber2.Styles.Create("Style3", "[none]", "[none]", System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Amber2.LEDs.UpdateItem(0, "Style3")
        '
        'RunTimer
        '
        '
        'Green3
        '
        Me.Green3.BackColor = System.Drawing.Color.Black
        Me.Green3.Location = New System.Drawing.Point(400, 22)
        Me.Green3.Name = "Green3"
        Me.Green3.Orientation = GMS.Instruments.Common.DisplayOrientation.UpSide
        Me.Green3.Size = New System.Drawing.Size(92, 96)
        Me.Green3.TabIndex = 9
        Me.Green3.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.Red, System.Drawing.Color.DarkRed, GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Green3.Styles.Create("Style2", "[none]", "[none]", System.Drawing.Color.LimeGreen, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.CircleType1)
        Me.Green3.LEDs.UpdateItem(0, "Style2")
        '
        'Lights
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(515, 238)
        Me.Controls.Add(Me.Green3)
        Me.Controls.Add(Me.Amber2)
        Me.Controls.Add(Me.Green2)
        Me.Controls.Add(Me.Amber1)
        Me.Controls.Add(Me.Red5)
        Me.Controls.Add(Me.Red4)
        Me.Controls.Add(Me.Red1)
        Me.Controls.Add(Me.Red2)
        Me.Controls.Add(Me.Red3)
        Me.Controls.Add(Me.Green1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Lights"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Lights"
        Me.TopMost = True
        CType(Me.Green1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Amber1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Green2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Amber2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Green3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Green1 As GMS.Instruments.LED.LED
    Friend WithEvents Red3 As GMS.Instruments.LED.LED
    Friend WithEvents Red2 As GMS.Instruments.LED.LED
    Friend WithEvents Red1 As GMS.Instruments.LED.LED
    Friend WithEvents StartTimer As System.Windows.Forms.Timer
    Friend WithEvents ImageCollection1 As GMS.Instruments.Common.ImageCollection
    Friend WithEvents Red4 As GMS.Instruments.LED.LED
    Friend WithEvents Red5 As GMS.Instruments.LED.LED
    Friend WithEvents EndTimer As System.Windows.Forms.Timer
    Friend WithEvents TrackCallTimer As System.Windows.Forms.Timer
    Friend WithEvents Amber1 As GMS.Instruments.LED.LED
    Friend WithEvents Green2 As GMS.Instruments.LED.LED
    Friend WithEvents Amber2 As GMS.Instruments.LED.LED
    Friend WithEvents RunTimer As System.Windows.Forms.Timer
    Friend WithEvents Green3 As GMS.Instruments.LED.LED
End Class
