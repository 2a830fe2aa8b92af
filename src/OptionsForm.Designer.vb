Partial Class OptionsForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SFPort = New System.Windows.Forms.ComboBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.BlackBackground = New System.Windows.Forms.CheckBox()
        Me.LEDOutline = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.DisplayDriverName = New System.Windows.Forms.RadioButton()
        Me.DisplayImage = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.PLPort = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.PLType1 = New System.Windows.Forms.RadioButton()
        Me.PLType2 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PitlaneExitSF = New System.Windows.Forms.CheckBox()
        Me.PitlaneAddLap = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Database = New System.Windows.Forms.TextBox()
        Me.DBLocate = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FuelLoadCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Fuel75 = New System.Windows.Forms.NumericUpDown()
        Me.Fuel50 = New System.Windows.Forms.NumericUpDown()
        Me.Fuel25 = New System.Windows.Forms.NumericUpDown()
        Me.Fuel0 = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BrakeBrakeBtn = New System.Windows.Forms.RadioButton()
        Me.BrakeTrackCallBtn = New System.Windows.Forms.RadioButton()
        Me.BrakeDisabledBtn = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ATCEnabled = New System.Windows.Forms.CheckBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.PitProCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.RefuelTime = New System.Windows.Forms.NumericUpDown()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.AutoTrackCallTime = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.RefuelRate = New System.Windows.Forms.NumericUpDown()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.EmptyIgnore = New System.Windows.Forms.RadioButton()
        Me.EmptyDisable = New System.Windows.Forms.RadioButton()
        Me.EmptySlow = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.FuelPitlanePower = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.FuelPitlaneThrottle = New System.Windows.Forms.NumericUpDown()
        Me.Fuel100 = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ThrottleSimulation = New System.Windows.Forms.RadioButton()
        Me.PowerSimulation = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DynamicBrakeCheckBox = New System.Windows.Forms.CheckBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.TrackCall1 = New System.Windows.Forms.RadioButton()
        Me.TrackCall0 = New System.Windows.Forms.RadioButton()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.LastLap1 = New System.Windows.Forms.RadioButton()
        Me.LastLap0 = New System.Windows.Forms.RadioButton()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.PowerStart1 = New System.Windows.Forms.RadioButton()
        Me.PowerStart0 = New System.Windows.Forms.RadioButton()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.PowerEnd2 = New System.Windows.Forms.RadioButton()
        Me.PowerEnd1 = New System.Windows.Forms.RadioButton()
        Me.PowerEnd0 = New System.Windows.Forms.RadioButton()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.FalseStart1 = New System.Windows.Forms.RadioButton()
        Me.FalseStart0 = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.LightsAutoShow = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Red2 = New System.Windows.Forms.NumericUpDown()
        Me.Red3 = New System.Windows.Forms.NumericUpDown()
        Me.Red4 = New System.Windows.Forms.NumericUpDown()
        Me.Red5 = New System.Windows.Forms.NumericUpDown()
        Me.Green = New System.Windows.Forms.NumericUpDown()
        Me.Amber = New System.Windows.Forms.NumericUpDown()
        Me.Red1 = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LightInterface = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.SoundQlyFinish = New System.Windows.Forms.ComboBox()
        Me.SoundRaceExit = New System.Windows.Forms.ComboBox()
        Me.SoundPitGo = New System.Windows.Forms.ComboBox()
        Me.SoundPitStop = New System.Windows.Forms.ComboBox()
        Me.SoundPitlane = New System.Windows.Forms.ComboBox()
        Me.SoundFantastic = New System.Windows.Forms.ComboBox()
        Me.SoundLap = New System.Windows.Forms.ComboBox()
        Me.SoundLeading = New System.Windows.Forms.ComboBox()
        Me.SoundWinner = New System.Windows.Forms.ComboBox()
        Me.SoundGo = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.Fuel75, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fuel50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fuel25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fuel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.RefuelTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AutoTrackCallTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RefuelRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.FuelPitlanePower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FuelPitlaneThrottle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fuel100, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.Red2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Green, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Amber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Red1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Start/Finish Port"
        '
        'SFPort
        '
        Me.SFPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SFPort.FormattingEnabled = True
        Me.SFPort.Location = New System.Drawing.Point(127, 90)
        Me.SFPort.Name = "SFPort"
        Me.SFPort.Size = New System.Drawing.Size(84, 21)
        Me.SFPort.TabIndex = 0
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(492, 352)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(52, 26)
        Me.OK.TabIndex = 1
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.Location = New System.Drawing.Point(550, 352)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(52, 26)
        Me.Cancel.TabIndex = 2
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.DefaultExt = "*.jpg,*.gif"
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(24, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "General"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(388, 146)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(95, 13)
        Me.Label18.TabIndex = 53
        Me.Label18.Text = "Black Background"
        '
        'BlackBackground
        '
        Me.BlackBackground.AutoSize = True
        Me.BlackBackground.Location = New System.Drawing.Point(367, 146)
        Me.BlackBackground.Name = "BlackBackground"
        Me.BlackBackground.Size = New System.Drawing.Size(15, 14)
        Me.BlackBackground.TabIndex = 54
        Me.BlackBackground.UseVisualStyleBackColor = True
        '
        'LEDOutline
        '
        Me.LEDOutline.AutoSize = True
        Me.LEDOutline.Location = New System.Drawing.Point(367, 169)
        Me.LEDOutline.Name = "LEDOutline"
        Me.LEDOutline.Size = New System.Drawing.Size(15, 14)
        Me.LEDOutline.TabIndex = 55
        Me.LEDOutline.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(388, 169)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 13)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "LED Outline"
        '
        'DisplayDriverName
        '
        Me.DisplayDriverName.AutoSize = True
        Me.DisplayDriverName.Location = New System.Drawing.Point(367, 91)
        Me.DisplayDriverName.Name = "DisplayDriverName"
        Me.DisplayDriverName.Size = New System.Drawing.Size(84, 17)
        Me.DisplayDriverName.TabIndex = 64
        Me.DisplayDriverName.TabStop = True
        Me.DisplayDriverName.Text = "Driver Name"
        Me.DisplayDriverName.UseVisualStyleBackColor = True
        '
        'DisplayImage
        '
        Me.DisplayImage.AutoSize = True
        Me.DisplayImage.Location = New System.Drawing.Point(367, 116)
        Me.DisplayImage.Name = "DisplayImage"
        Me.DisplayImage.Size = New System.Drawing.Size(54, 17)
        Me.DisplayImage.TabIndex = 65
        Me.DisplayImage.TabStop = True
        Me.DisplayImage.Text = "Image"
        Me.DisplayImage.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(364, 67)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 13)
        Me.Label21.TabIndex = 66
        Me.Label21.Text = "Display"
        '
        'PLPort
        '
        Me.PLPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PLPort.FormattingEnabled = True
        Me.PLPort.Location = New System.Drawing.Point(127, 117)
        Me.PLPort.Name = "PLPort"
        Me.PLPort.Size = New System.Drawing.Size(84, 21)
        Me.PLPort.TabIndex = 75
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(24, 120)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(61, 13)
        Me.Label24.TabIndex = 76
        Me.Label24.Text = "Pitlane Port"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(24, 146)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(66, 13)
        Me.Label25.TabIndex = 77
        Me.Label25.Text = "Pitlane Type"
        '
        'PLType1
        '
        Me.PLType1.AutoSize = True
        Me.PLType1.Location = New System.Drawing.Point(0, 4)
        Me.PLType1.Name = "PLType1"
        Me.PLType1.Size = New System.Drawing.Size(70, 17)
        Me.PLType1.TabIndex = 78
        Me.PLType1.TabStop = True
        Me.PLType1.Text = "Pit in only"
        Me.PLType1.UseVisualStyleBackColor = True
        '
        'PLType2
        '
        Me.PLType2.AutoSize = True
        Me.PLType2.Location = New System.Drawing.Point(97, 4)
        Me.PLType2.Name = "PLType2"
        Me.PLType2.Size = New System.Drawing.Size(75, 17)
        Me.PLType2.TabIndex = 79
        Me.PLType2.TabStop = True
        Me.PLType2.Text = "Pit in && out"
        Me.PLType2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PitlaneExitSF)
        Me.Panel1.Controls.Add(Me.PitlaneAddLap)
        Me.Panel1.Controls.Add(Me.PLType2)
        Me.Panel1.Controls.Add(Me.PLType1)
        Me.Panel1.Location = New System.Drawing.Point(127, 142)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(185, 71)
        Me.Panel1.TabIndex = 80
        '
        'PitlaneExitSF
        '
        Me.PitlaneExitSF.AutoSize = True
        Me.PitlaneExitSF.Location = New System.Drawing.Point(0, 26)
        Me.PitlaneExitSF.Name = "PitlaneExitSF"
        Me.PitlaneExitSF.Size = New System.Drawing.Size(112, 17)
        Me.PitlaneExitSF.TabIndex = 81
        Me.PitlaneExitSF.Text = "Exit at Start/Finish"
        Me.PitlaneExitSF.UseVisualStyleBackColor = True
        '
        'PitlaneAddLap
        '
        Me.PitlaneAddLap.AutoSize = True
        Me.PitlaneAddLap.Location = New System.Drawing.Point(1, 50)
        Me.PitlaneAddLap.Name = "PitlaneAddLap"
        Me.PitlaneAddLap.Size = New System.Drawing.Size(96, 17)
        Me.PitlaneAddLap.TabIndex = 80
        Me.PitlaneAddLap.Text = "Add lap on exit"
        Me.PitlaneAddLap.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 81
        Me.Label2.Text = "Database"
        '
        'Database
        '
        Me.Database.Location = New System.Drawing.Point(27, 30)
        Me.Database.Name = "Database"
        Me.Database.ReadOnly = True
        Me.Database.Size = New System.Drawing.Size(333, 20)
        Me.Database.TabIndex = 82
        '
        'DBLocate
        '
        Me.DBLocate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DBLocate.Location = New System.Drawing.Point(367, 29)
        Me.DBLocate.Name = "DBLocate"
        Me.DBLocate.Size = New System.Drawing.Size(25, 20)
        Me.DBLocate.TabIndex = 83
        Me.DBLocate.Text = "..."
        Me.DBLocate.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(25, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 84
        Me.Label4.Text = "Power"
        '
        'FuelLoadCheckBox
        '
        Me.FuelLoadCheckBox.AutoSize = True
        Me.FuelLoadCheckBox.Location = New System.Drawing.Point(6, 36)
        Me.FuelLoadCheckBox.Name = "FuelLoadCheckBox"
        Me.FuelLoadCheckBox.Size = New System.Drawing.Size(160, 17)
        Me.FuelLoadCheckBox.TabIndex = 85
        Me.FuelLoadCheckBox.Text = "Enable Fuel Load Simulation"
        Me.FuelLoadCheckBox.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "75%-Full"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 87
        Me.Label6.Text = "Empty-25%"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 88
        Me.Label7.Text = "25%-50%"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 124)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 89
        Me.Label8.Text = "50%-75%"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 90
        Me.Label9.Text = "Level"
        '
        'Fuel75
        '
        Me.Fuel75.Location = New System.Drawing.Point(69, 95)
        Me.Fuel75.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.Fuel75.Name = "Fuel75"
        Me.Fuel75.Size = New System.Drawing.Size(59, 20)
        Me.Fuel75.TabIndex = 91
        Me.Fuel75.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Fuel50
        '
        Me.Fuel50.Location = New System.Drawing.Point(69, 122)
        Me.Fuel50.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.Fuel50.Name = "Fuel50"
        Me.Fuel50.Size = New System.Drawing.Size(59, 20)
        Me.Fuel50.TabIndex = 92
        Me.Fuel50.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Fuel25
        '
        Me.Fuel25.Location = New System.Drawing.Point(69, 149)
        Me.Fuel25.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.Fuel25.Name = "Fuel25"
        Me.Fuel25.Size = New System.Drawing.Size(59, 20)
        Me.Fuel25.TabIndex = 93
        Me.Fuel25.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Fuel0
        '
        Me.Fuel0.Location = New System.Drawing.Point(68, 176)
        Me.Fuel0.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.Fuel0.Name = "Fuel0"
        Me.Fuel0.Size = New System.Drawing.Size(60, 20)
        Me.Fuel0.TabIndex = 94
        Me.Fuel0.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(406, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 95
        Me.Label10.Text = "Brake Button"
        '
        'BrakeBrakeBtn
        '
        Me.BrakeBrakeBtn.AutoSize = True
        Me.BrakeBrakeBtn.Location = New System.Drawing.Point(3, 3)
        Me.BrakeBrakeBtn.Name = "BrakeBrakeBtn"
        Me.BrakeBrakeBtn.Size = New System.Drawing.Size(53, 17)
        Me.BrakeBrakeBtn.TabIndex = 96
        Me.BrakeBrakeBtn.TabStop = True
        Me.BrakeBrakeBtn.Text = "Brake"
        Me.BrakeBrakeBtn.UseVisualStyleBackColor = True
        '
        'BrakeTrackCallBtn
        '
        Me.BrakeTrackCallBtn.AutoSize = True
        Me.BrakeTrackCallBtn.Location = New System.Drawing.Point(3, 26)
        Me.BrakeTrackCallBtn.Name = "BrakeTrackCallBtn"
        Me.BrakeTrackCallBtn.Size = New System.Drawing.Size(73, 17)
        Me.BrakeTrackCallBtn.TabIndex = 97
        Me.BrakeTrackCallBtn.TabStop = True
        Me.BrakeTrackCallBtn.Text = "Track Call"
        Me.BrakeTrackCallBtn.UseVisualStyleBackColor = True
        '
        'BrakeDisabledBtn
        '
        Me.BrakeDisabledBtn.AutoSize = True
        Me.BrakeDisabledBtn.Location = New System.Drawing.Point(3, 49)
        Me.BrakeDisabledBtn.Name = "BrakeDisabledBtn"
        Me.BrakeDisabledBtn.Size = New System.Drawing.Size(66, 17)
        Me.BrakeDisabledBtn.TabIndex = 99
        Me.BrakeDisabledBtn.TabStop = True
        Me.BrakeDisabledBtn.Text = "Disabled"
        Me.BrakeDisabledBtn.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(66, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 13)
        Me.Label12.TabIndex = 100
        Me.Label12.Text = "Power"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(590, 334)
        Me.TabControl1.TabIndex = 101
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ATCEnabled)
        Me.TabPage1.Controls.Add(Me.Label57)
        Me.TabPage1.Controls.Add(Me.PitProCheckBox)
        Me.TabPage1.Controls.Add(Me.Label55)
        Me.TabPage1.Controls.Add(Me.RefuelTime)
        Me.TabPage1.Controls.Add(Me.Label56)
        Me.TabPage1.Controls.Add(Me.Label54)
        Me.TabPage1.Controls.Add(Me.AutoTrackCallTime)
        Me.TabPage1.Controls.Add(Me.Label53)
        Me.TabPage1.Controls.Add(Me.Label52)
        Me.TabPage1.Controls.Add(Me.RefuelRate)
        Me.TabPage1.Controls.Add(Me.Label51)
        Me.TabPage1.Controls.Add(Me.SFPort)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.BlackBackground)
        Me.TabPage1.Controls.Add(Me.LEDOutline)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.DisplayDriverName)
        Me.TabPage1.Controls.Add(Me.DisplayImage)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.PLPort)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Database)
        Me.TabPage1.Controls.Add(Me.DBLocate)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(582, 308)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Standard"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ATCEnabled
        '
        Me.ATCEnabled.AutoSize = True
        Me.ATCEnabled.Location = New System.Drawing.Point(367, 220)
        Me.ATCEnabled.Name = "ATCEnabled"
        Me.ATCEnabled.Size = New System.Drawing.Size(65, 17)
        Me.ATCEnabled.TabIndex = 95
        Me.ATCEnabled.Text = "Enabled"
        Me.ATCEnabled.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(24, 169)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(78, 13)
        Me.Label57.TabIndex = 94
        Me.Label57.Text = "Pitlane Options"
        '
        'PitProCheckBox
        '
        Me.PitProCheckBox.AutoSize = True
        Me.PitProCheckBox.Location = New System.Drawing.Point(224, 119)
        Me.PitProCheckBox.Name = "PitProCheckBox"
        Me.PitProCheckBox.Size = New System.Drawing.Size(57, 17)
        Me.PitProCheckBox.TabIndex = 93
        Me.PitProCheckBox.Text = "Pit-Pro"
        Me.PitProCheckBox.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(195, 247)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(117, 13)
        Me.Label55.TabIndex = 92
        Me.Label55.Text = "seconds of zero throttle"
        '
        'RefuelTime
        '
        Me.RefuelTime.DecimalPlaces = 1
        Me.RefuelTime.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.RefuelTime.Location = New System.Drawing.Point(128, 245)
        Me.RefuelTime.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.RefuelTime.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.RefuelTime.Name = "RefuelTime"
        Me.RefuelTime.Size = New System.Drawing.Size(61, 20)
        Me.RefuelTime.TabIndex = 91
        Me.RefuelTime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(24, 247)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(62, 13)
        Me.Label56.TabIndex = 90
        Me.Label56.Text = "Refuel after"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(434, 247)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(117, 13)
        Me.Label54.TabIndex = 89
        Me.Label54.Text = "seconds of zero throttle"
        '
        'AutoTrackCallTime
        '
        Me.AutoTrackCallTime.DecimalPlaces = 1
        Me.AutoTrackCallTime.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.AutoTrackCallTime.Location = New System.Drawing.Point(367, 245)
        Me.AutoTrackCallTime.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.AutoTrackCallTime.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.AutoTrackCallTime.Name = "AutoTrackCallTime"
        Me.AutoTrackCallTime.Size = New System.Drawing.Size(61, 20)
        Me.AutoTrackCallTime.TabIndex = 88
        Me.AutoTrackCallTime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(364, 200)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(125, 13)
        Me.Label53.TabIndex = 87
        Me.Label53.Text = "Automatic Track Call"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(195, 221)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(60, 13)
        Me.Label52.TabIndex = 86
        Me.Label52.Text = "per second"
        '
        'RefuelRate
        '
        Me.RefuelRate.Location = New System.Drawing.Point(127, 219)
        Me.RefuelRate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RefuelRate.Name = "RefuelRate"
        Me.RefuelRate.Size = New System.Drawing.Size(61, 20)
        Me.RefuelRate.TabIndex = 85
        Me.RefuelRate.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(24, 221)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(64, 13)
        Me.Label51.TabIndex = 84
        Me.Label51.Text = "Refuel Rate"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(582, 308)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Power & Control"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(403, 171)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(70, 13)
        Me.Label43.TabIndex = 103
        Me.Label43.Text = "Out of Fuel"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.EmptyIgnore)
        Me.Panel4.Controls.Add(Me.EmptyDisable)
        Me.Panel4.Controls.Add(Me.EmptySlow)
        Me.Panel4.Location = New System.Drawing.Point(406, 193)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(161, 102)
        Me.Panel4.TabIndex = 106
        '
        'EmptyIgnore
        '
        Me.EmptyIgnore.AutoSize = True
        Me.EmptyIgnore.Location = New System.Drawing.Point(3, 3)
        Me.EmptyIgnore.Name = "EmptyIgnore"
        Me.EmptyIgnore.Size = New System.Drawing.Size(79, 17)
        Me.EmptyIgnore.TabIndex = 106
        Me.EmptyIgnore.TabStop = True
        Me.EmptyIgnore.Text = "Do Nothing"
        Me.EmptyIgnore.UseVisualStyleBackColor = True
        '
        'EmptyDisable
        '
        Me.EmptyDisable.AutoSize = True
        Me.EmptyDisable.Location = New System.Drawing.Point(3, 49)
        Me.EmptyDisable.Name = "EmptyDisable"
        Me.EmptyDisable.Size = New System.Drawing.Size(79, 17)
        Me.EmptyDisable.TabIndex = 105
        Me.EmptyDisable.TabStop = True
        Me.EmptyDisable.Text = "Disable Car"
        Me.EmptyDisable.UseVisualStyleBackColor = True
        '
        'EmptySlow
        '
        Me.EmptySlow.AutoSize = True
        Me.EmptySlow.Location = New System.Drawing.Point(3, 26)
        Me.EmptySlow.Name = "EmptySlow"
        Me.EmptySlow.Size = New System.Drawing.Size(155, 17)
        Me.EmptySlow.TabIndex = 104
        Me.EmptySlow.TabStop = True
        Me.EmptySlow.Text = "Slow Car to Pit Lane Speed"
        Me.EmptySlow.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.FuelPitlanePower)
        Me.Panel3.Controls.Add(Me.Label44)
        Me.Panel3.Controls.Add(Me.FuelPitlaneThrottle)
        Me.Panel3.Controls.Add(Me.Fuel100)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.ThrottleSimulation)
        Me.Panel3.Controls.Add(Me.PowerSimulation)
        Me.Panel3.Controls.Add(Me.FuelLoadCheckBox)
        Me.Panel3.Controls.Add(Me.Fuel50)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Fuel75)
        Me.Panel3.Controls.Add(Me.Fuel25)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Fuel0)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Location = New System.Drawing.Point(22, 37)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(378, 258)
        Me.Panel3.TabIndex = 102
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(166, 203)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(46, 13)
        Me.Label26.TabIndex = 113
        Me.Label26.Text = "Pit Lane"
        '
        'FuelPitlanePower
        '
        Me.FuelPitlanePower.Location = New System.Drawing.Point(69, 201)
        Me.FuelPitlanePower.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.FuelPitlanePower.Name = "FuelPitlanePower"
        Me.FuelPitlanePower.Size = New System.Drawing.Size(60, 20)
        Me.FuelPitlanePower.TabIndex = 112
        Me.FuelPitlanePower.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(3, 203)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(46, 13)
        Me.Label44.TabIndex = 111
        Me.Label44.Text = "Pit Lane"
        '
        'FuelPitlaneThrottle
        '
        Me.FuelPitlaneThrottle.Location = New System.Drawing.Point(222, 201)
        Me.FuelPitlaneThrottle.Name = "FuelPitlaneThrottle"
        Me.FuelPitlaneThrottle.Size = New System.Drawing.Size(60, 20)
        Me.FuelPitlaneThrottle.TabIndex = 110
        Me.FuelPitlaneThrottle.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Fuel100
        '
        Me.Fuel100.Location = New System.Drawing.Point(222, 95)
        Me.Fuel100.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.Fuel100.Name = "Fuel100"
        Me.Fuel100.Size = New System.Drawing.Size(60, 20)
        Me.Fuel100.TabIndex = 108
        Me.Fuel100.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(219, 178)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 13)
        Me.Label17.TabIndex = 107
        Me.Label17.Text = "100% of throttle"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(166, 178)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 13)
        Me.Label16.TabIndex = 106
        Me.Label16.Text = "Empty"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(166, 97)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 13)
        Me.Label15.TabIndex = 105
        Me.Label15.Text = "Full"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(219, 71)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 104
        Me.Label13.Text = "Power"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(166, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 13)
        Me.Label14.TabIndex = 103
        Me.Label14.Text = "Level"
        '
        'ThrottleSimulation
        '
        Me.ThrottleSimulation.AutoSize = True
        Me.ThrottleSimulation.Location = New System.Drawing.Point(169, 3)
        Me.ThrottleSimulation.Name = "ThrottleSimulation"
        Me.ThrottleSimulation.Size = New System.Drawing.Size(130, 17)
        Me.ThrottleSimulation.TabIndex = 102
        Me.ThrottleSimulation.TabStop = True
        Me.ThrottleSimulation.Text = "Throttle Based (v1.7+)"
        Me.ThrottleSimulation.UseVisualStyleBackColor = True
        '
        'PowerSimulation
        '
        Me.PowerSimulation.AutoSize = True
        Me.PowerSimulation.Location = New System.Drawing.Point(6, 3)
        Me.PowerSimulation.Name = "PowerSimulation"
        Me.PowerSimulation.Size = New System.Drawing.Size(118, 17)
        Me.PowerSimulation.TabIndex = 101
        Me.PowerSimulation.TabStop = True
        Me.PowerSimulation.Text = "Power Based (v1.6)"
        Me.PowerSimulation.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DynamicBrakeCheckBox)
        Me.Panel2.Controls.Add(Me.BrakeBrakeBtn)
        Me.Panel2.Controls.Add(Me.BrakeTrackCallBtn)
        Me.Panel2.Controls.Add(Me.BrakeDisabledBtn)
        Me.Panel2.Location = New System.Drawing.Point(406, 37)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(161, 115)
        Me.Panel2.TabIndex = 101
        '
        'DynamicBrakeCheckBox
        '
        Me.DynamicBrakeCheckBox.AutoSize = True
        Me.DynamicBrakeCheckBox.Location = New System.Drawing.Point(3, 72)
        Me.DynamicBrakeCheckBox.Name = "DynamicBrakeCheckBox"
        Me.DynamicBrakeCheckBox.Size = New System.Drawing.Size(98, 17)
        Me.DynamicBrakeCheckBox.TabIndex = 100
        Me.DynamicBrakeCheckBox.Text = "Dynamic Brake"
        Me.DynamicBrakeCheckBox.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label50)
        Me.TabPage5.Controls.Add(Me.Panel8)
        Me.TabPage5.Controls.Add(Me.Label49)
        Me.TabPage5.Controls.Add(Me.Label48)
        Me.TabPage5.Controls.Add(Me.Label47)
        Me.TabPage5.Controls.Add(Me.Label46)
        Me.TabPage5.Controls.Add(Me.Panel10)
        Me.TabPage5.Controls.Add(Me.Label45)
        Me.TabPage5.Controls.Add(Me.Panel6)
        Me.TabPage5.Controls.Add(Me.Panel9)
        Me.TabPage5.Controls.Add(Me.Panel5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(582, 308)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Race Options"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(23, 183)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(58, 13)
        Me.Label50.TabIndex = 108
        Me.Label50.Text = "Track Call:"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.TrackCall1)
        Me.Panel8.Controls.Add(Me.TrackCall0)
        Me.Panel8.Location = New System.Drawing.Point(128, 178)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(414, 25)
        Me.Panel8.TabIndex = 107
        '
        'TrackCall1
        '
        Me.TrackCall1.AutoSize = True
        Me.TrackCall1.Location = New System.Drawing.Point(137, 3)
        Me.TrackCall1.Name = "TrackCall1"
        Me.TrackCall1.Size = New System.Drawing.Size(147, 17)
        Me.TrackCall1.TabIndex = 106
        Me.TrackCall1.TabStop = True
        Me.TrackCall1.Text = "Slow running on track call"
        Me.TrackCall1.UseVisualStyleBackColor = True
        '
        'TrackCall0
        '
        Me.TrackCall0.AutoSize = True
        Me.TrackCall0.Location = New System.Drawing.Point(3, 3)
        Me.TrackCall0.Name = "TrackCall0"
        Me.TrackCall0.Size = New System.Drawing.Size(108, 17)
        Me.TrackCall0.TabIndex = 105
        Me.TrackCall0.TabStop = True
        Me.TrackCall0.Text = "Stop on track call"
        Me.TrackCall0.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(24, 152)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(58, 13)
        Me.Label49.TabIndex = 89
        Me.Label49.Text = "Race End:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(24, 121)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(62, 13)
        Me.Label48.TabIndex = 88
        Me.Label48.Text = "End Power:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(23, 90)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(65, 13)
        Me.Label47.TabIndex = 87
        Me.Label47.Text = "Start Power:"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(24, 59)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(60, 13)
        Me.Label46.TabIndex = 86
        Me.Label46.Text = "False Start:"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.LastLap1)
        Me.Panel10.Controls.Add(Me.LastLap0)
        Me.Panel10.Location = New System.Drawing.Point(128, 147)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(414, 25)
        Me.Panel10.TabIndex = 2
        '
        'LastLap1
        '
        Me.LastLap1.AutoSize = True
        Me.LastLap1.Location = New System.Drawing.Point(137, 3)
        Me.LastLap1.Name = "LastLap1"
        Me.LastLap1.Size = New System.Drawing.Size(104, 17)
        Me.LastLap1.TabIndex = 106
        Me.LastLap1.TabStop = True
        Me.LastLap1.Text = "End on same lap"
        Me.LastLap1.UseVisualStyleBackColor = True
        '
        'LastLap0
        '
        Me.LastLap0.AutoSize = True
        Me.LastLap0.Location = New System.Drawing.Point(3, 3)
        Me.LastLap0.Name = "LastLap0"
        Me.LastLap0.Size = New System.Drawing.Size(95, 17)
        Me.LastLap0.TabIndex = 105
        Me.LastLap0.TabStop = True
        Me.LastLap0.Text = "End on last lap"
        Me.LastLap0.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(23, 24)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(84, 13)
        Me.Label45.TabIndex = 85
        Me.Label45.Text = "Race Options"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.PowerStart1)
        Me.Panel6.Controls.Add(Me.PowerStart0)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Location = New System.Drawing.Point(128, 85)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(359, 25)
        Me.Panel6.TabIndex = 1
        '
        'PowerStart1
        '
        Me.PowerStart1.AutoSize = True
        Me.PowerStart1.Location = New System.Drawing.Point(137, 3)
        Me.PowerStart1.Name = "PowerStart1"
        Me.PowerStart1.Size = New System.Drawing.Size(105, 17)
        Me.PowerStart1.TabIndex = 106
        Me.PowerStart1.TabStop = True
        Me.PowerStart1.Text = "Power on at start"
        Me.PowerStart1.UseVisualStyleBackColor = True
        '
        'PowerStart0
        '
        Me.PowerStart0.AutoSize = True
        Me.PowerStart0.Location = New System.Drawing.Point(3, 3)
        Me.PowerStart0.Name = "PowerStart0"
        Me.PowerStart0.Size = New System.Drawing.Size(105, 17)
        Me.PowerStart0.TabIndex = 105
        Me.PowerStart0.TabStop = True
        Me.PowerStart0.Text = "Power off at start"
        Me.PowerStart0.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Location = New System.Drawing.Point(0, 38)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(391, 32)
        Me.Panel7.TabIndex = 1
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.PowerEnd2)
        Me.Panel9.Controls.Add(Me.PowerEnd1)
        Me.Panel9.Controls.Add(Me.PowerEnd0)
        Me.Panel9.Location = New System.Drawing.Point(128, 116)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(429, 25)
        Me.Panel9.TabIndex = 1
        '
        'PowerEnd2
        '
        Me.PowerEnd2.AutoSize = True
        Me.PowerEnd2.Location = New System.Drawing.Point(271, 3)
        Me.PowerEnd2.Name = "PowerEnd2"
        Me.PowerEnd2.Size = New System.Drawing.Size(147, 17)
        Me.PowerEnd2.TabIndex = 107
        Me.PowerEnd2.TabStop = True
        Me.PowerEnd2.Text = "Normal power at race end"
        Me.PowerEnd2.UseVisualStyleBackColor = True
        '
        'PowerEnd1
        '
        Me.PowerEnd1.AutoSize = True
        Me.PowerEnd1.Location = New System.Drawing.Point(137, 3)
        Me.PowerEnd1.Name = "PowerEnd1"
        Me.PowerEnd1.Size = New System.Drawing.Size(128, 17)
        Me.PowerEnd1.TabIndex = 106
        Me.PowerEnd1.TabStop = True
        Me.PowerEnd1.Text = "Slow cars at race end"
        Me.PowerEnd1.UseVisualStyleBackColor = True
        '
        'PowerEnd0
        '
        Me.PowerEnd0.AutoSize = True
        Me.PowerEnd0.Location = New System.Drawing.Point(4, 3)
        Me.PowerEnd0.Name = "PowerEnd0"
        Me.PowerEnd0.Size = New System.Drawing.Size(127, 17)
        Me.PowerEnd0.TabIndex = 105
        Me.PowerEnd0.TabStop = True
        Me.PowerEnd0.Text = "Stop cars at race end"
        Me.PowerEnd0.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.FalseStart1)
        Me.Panel5.Controls.Add(Me.FalseStart0)
        Me.Panel5.Location = New System.Drawing.Point(128, 54)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(369, 25)
        Me.Panel5.TabIndex = 0
        '
        'FalseStart1
        '
        Me.FalseStart1.AutoSize = True
        Me.FalseStart1.Location = New System.Drawing.Point(137, 3)
        Me.FalseStart1.Name = "FalseStart1"
        Me.FalseStart1.Size = New System.Drawing.Size(119, 17)
        Me.FalseStart1.TabIndex = 104
        Me.FalseStart1.TabStop = True
        Me.FalseStart1.Text = "Check for false start"
        Me.FalseStart1.UseVisualStyleBackColor = True
        '
        'FalseStart0
        '
        Me.FalseStart0.AutoSize = True
        Me.FalseStart0.Location = New System.Drawing.Point(3, 3)
        Me.FalseStart0.Name = "FalseStart0"
        Me.FalseStart0.Size = New System.Drawing.Size(120, 17)
        Me.FalseStart0.TabIndex = 103
        Me.FalseStart0.TabStop = True
        Me.FalseStart0.Text = "No false start check"
        Me.FalseStart0.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label60)
        Me.TabPage3.Controls.Add(Me.Label59)
        Me.TabPage3.Controls.Add(Me.Label58)
        Me.TabPage3.Controls.Add(Me.LightsAutoShow)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.Red2)
        Me.TabPage3.Controls.Add(Me.Red3)
        Me.TabPage3.Controls.Add(Me.Red4)
        Me.TabPage3.Controls.Add(Me.Red5)
        Me.TabPage3.Controls.Add(Me.Green)
        Me.TabPage3.Controls.Add(Me.Amber)
        Me.TabPage3.Controls.Add(Me.Red1)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.LightInterface)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(582, 308)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Lights"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(318, 147)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(62, 13)
        Me.Label60.TabIndex = 21
        Me.Label60.Text = "Pin Number"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(33, 84)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(99, 13)
        Me.Label59.TabIndex = 20
        Me.Label59.Text = "Hardware Lights"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(33, 15)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(95, 13)
        Me.Label58.TabIndex = 19
        Me.Label58.Text = "Software Lights"
        '
        'LightsAutoShow
        '
        Me.LightsAutoShow.AutoSize = True
        Me.LightsAutoShow.Location = New System.Drawing.Point(36, 43)
        Me.LightsAutoShow.Name = "LightsAutoShow"
        Me.LightsAutoShow.Size = New System.Drawing.Size(265, 17)
        Me.LightsAutoShow.TabIndex = 18
        Me.LightsAutoShow.Text = "Automatically overlay lights window on race events"
        Me.LightsAutoShow.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(100, 147)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(62, 13)
        Me.Label32.TabIndex = 17
        Me.Label32.Text = "Pin Number"
        '
        'Red2
        '
        Me.Red2.Location = New System.Drawing.Point(321, 189)
        Me.Red2.Name = "Red2"
        Me.Red2.Size = New System.Drawing.Size(68, 20)
        Me.Red2.TabIndex = 16
        '
        'Red3
        '
        Me.Red3.Location = New System.Drawing.Point(321, 215)
        Me.Red3.Name = "Red3"
        Me.Red3.Size = New System.Drawing.Size(68, 20)
        Me.Red3.TabIndex = 15
        '
        'Red4
        '
        Me.Red4.Location = New System.Drawing.Point(321, 241)
        Me.Red4.Name = "Red4"
        Me.Red4.Size = New System.Drawing.Size(68, 20)
        Me.Red4.TabIndex = 14
        '
        'Red5
        '
        Me.Red5.Location = New System.Drawing.Point(321, 267)
        Me.Red5.Name = "Red5"
        Me.Red5.Size = New System.Drawing.Size(68, 20)
        Me.Red5.TabIndex = 13
        '
        'Green
        '
        Me.Green.Location = New System.Drawing.Point(104, 189)
        Me.Green.Name = "Green"
        Me.Green.Size = New System.Drawing.Size(68, 20)
        Me.Green.TabIndex = 12
        '
        'Amber
        '
        Me.Amber.Location = New System.Drawing.Point(103, 163)
        Me.Amber.Name = "Amber"
        Me.Amber.Size = New System.Drawing.Size(68, 20)
        Me.Amber.TabIndex = 11
        '
        'Red1
        '
        Me.Red1.Location = New System.Drawing.Point(321, 163)
        Me.Red1.Name = "Red1"
        Me.Red1.Size = New System.Drawing.Size(68, 20)
        Me.Red1.TabIndex = 10
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(250, 217)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(43, 13)
        Me.Label31.TabIndex = 9
        Me.Label31.Text = "Red #3"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(250, 243)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(43, 13)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = "Red #4"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(250, 269)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(43, 13)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "Red #5"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(33, 191)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(36, 13)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "Green"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(32, 165)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(37, 13)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "Amber"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(250, 191)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(43, 13)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Red #2"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(250, 165)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 13)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Red #1"
        '
        'LightInterface
        '
        Me.LightInterface.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LightInterface.FormattingEnabled = True
        Me.LightInterface.Location = New System.Drawing.Point(103, 112)
        Me.LightInterface.Name = "LightInterface"
        Me.LightInterface.Size = New System.Drawing.Size(286, 21)
        Me.LightInterface.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(32, 115)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(49, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Interface"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.SoundQlyFinish)
        Me.TabPage4.Controls.Add(Me.SoundRaceExit)
        Me.TabPage4.Controls.Add(Me.SoundPitGo)
        Me.TabPage4.Controls.Add(Me.SoundPitStop)
        Me.TabPage4.Controls.Add(Me.SoundPitlane)
        Me.TabPage4.Controls.Add(Me.SoundFantastic)
        Me.TabPage4.Controls.Add(Me.SoundLap)
        Me.TabPage4.Controls.Add(Me.SoundLeading)
        Me.TabPage4.Controls.Add(Me.SoundWinner)
        Me.TabPage4.Controls.Add(Me.SoundGo)
        Me.TabPage4.Controls.Add(Me.Label42)
        Me.TabPage4.Controls.Add(Me.Label41)
        Me.TabPage4.Controls.Add(Me.Label40)
        Me.TabPage4.Controls.Add(Me.Label39)
        Me.TabPage4.Controls.Add(Me.Label38)
        Me.TabPage4.Controls.Add(Me.Label37)
        Me.TabPage4.Controls.Add(Me.Label36)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(582, 308)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Sounds"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'SoundQlyFinish
        '
        Me.SoundQlyFinish.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SoundQlyFinish.FormattingEnabled = True
        Me.SoundQlyFinish.Location = New System.Drawing.Point(137, 264)
        Me.SoundQlyFinish.Name = "SoundQlyFinish"
        Me.SoundQlyFinish.Size = New System.Drawing.Size(347, 21)
        Me.SoundQlyFinish.TabIndex = 20
        '
        'SoundRaceExit
        '
        Me.SoundRaceExit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SoundRaceExit.FormattingEnabled = True
        Me.SoundRaceExit.Location = New System.Drawing.Point(137, 239)
        Me.SoundRaceExit.Name = "SoundRaceExit"
        Me.SoundRaceExit.Size = New System.Drawing.Size(347, 21)
        Me.SoundRaceExit.TabIndex = 19
        '
        'SoundPitGo
        '
        Me.SoundPitGo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SoundPitGo.FormattingEnabled = True
        Me.SoundPitGo.Location = New System.Drawing.Point(137, 214)
        Me.SoundPitGo.Name = "SoundPitGo"
        Me.SoundPitGo.Size = New System.Drawing.Size(347, 21)
        Me.SoundPitGo.TabIndex = 18
        '
        'SoundPitStop
        '
        Me.SoundPitStop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SoundPitStop.FormattingEnabled = True
        Me.SoundPitStop.Location = New System.Drawing.Point(137, 164)
        Me.SoundPitStop.Name = "SoundPitStop"
        Me.SoundPitStop.Size = New System.Drawing.Size(347, 21)
        Me.SoundPitStop.TabIndex = 17
        '
        'SoundPitlane
        '
        Me.SoundPitlane.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SoundPitlane.FormattingEnabled = True
        Me.SoundPitlane.Location = New System.Drawing.Point(137, 189)
        Me.SoundPitlane.Name = "SoundPitlane"
        Me.SoundPitlane.Size = New System.Drawing.Size(347, 21)
        Me.SoundPitlane.TabIndex = 16
        '
        'SoundFantastic
        '
        Me.SoundFantastic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SoundFantastic.FormattingEnabled = True
        Me.SoundFantastic.Location = New System.Drawing.Point(137, 139)
        Me.SoundFantastic.Name = "SoundFantastic"
        Me.SoundFantastic.Size = New System.Drawing.Size(347, 21)
        Me.SoundFantastic.TabIndex = 15
        '
        'SoundLap
        '
        Me.SoundLap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SoundLap.FormattingEnabled = True
        Me.SoundLap.Location = New System.Drawing.Point(137, 114)
        Me.SoundLap.Name = "SoundLap"
        Me.SoundLap.Size = New System.Drawing.Size(347, 21)
        Me.SoundLap.TabIndex = 14
        '
        'SoundLeading
        '
        Me.SoundLeading.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SoundLeading.FormattingEnabled = True
        Me.SoundLeading.Location = New System.Drawing.Point(137, 89)
        Me.SoundLeading.Name = "SoundLeading"
        Me.SoundLeading.Size = New System.Drawing.Size(347, 21)
        Me.SoundLeading.TabIndex = 13
        '
        'SoundWinner
        '
        Me.SoundWinner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SoundWinner.FormattingEnabled = True
        Me.SoundWinner.Location = New System.Drawing.Point(137, 64)
        Me.SoundWinner.Name = "SoundWinner"
        Me.SoundWinner.Size = New System.Drawing.Size(347, 21)
        Me.SoundWinner.TabIndex = 12
        '
        'SoundGo
        '
        Me.SoundGo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SoundGo.FormattingEnabled = True
        Me.SoundGo.Location = New System.Drawing.Point(137, 39)
        Me.SoundGo.Name = "SoundGo"
        Me.SoundGo.Size = New System.Drawing.Size(347, 21)
        Me.SoundGo.TabIndex = 11
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(25, 242)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(59, 13)
        Me.Label42.TabIndex = 10
        Me.Label42.Text = "Out of Fuel"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(25, 267)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(87, 13)
        Me.Label41.TabIndex = 9
        Me.Label41.Text = "Qualification End"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(25, 217)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(56, 13)
        Me.Label40.TabIndex = 8
        Me.Label40.Text = "Pitlane Go"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(25, 192)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(66, 13)
        Me.Label39.TabIndex = 7
        Me.Label39.Text = "Pitlane Entry"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(25, 167)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(70, 13)
        Me.Label38.TabIndex = 6
        Me.Label38.Text = "Fuel Warning"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(25, 117)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(61, 13)
        Me.Label37.TabIndex = 5
        Me.Label37.Text = "Lap Normal"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(25, 142)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(62, 13)
        Me.Label36.TabIndex = 4
        Me.Label36.Text = "Fastest Lap"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(25, 92)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(66, 13)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "Lap Leading"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(25, 67)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 13)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "Winner"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(25, 42)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 13)
        Me.Label33.TabIndex = 1
        Me.Label33.Text = "Start"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(25, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Sound"
        '
        'OptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 386)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "OptionsForm"
        Me.ShowInTaskbar = False
        Me.Text = "Preferences"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Fuel75, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fuel50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fuel25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fuel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.RefuelTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AutoTrackCallTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RefuelRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.FuelPitlanePower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FuelPitlaneThrottle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fuel100, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.Red2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Green, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Amber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Red1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
