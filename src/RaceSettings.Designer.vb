<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RaceSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RaceSettings))
        Me.TrackList = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Car1List = New System.Windows.Forms.ComboBox()
        Me.Car2List = New System.Windows.Forms.ComboBox()
        Me.Car4List = New System.Windows.Forms.ComboBox()
        Me.Car5List = New System.Windows.Forms.ComboBox()
        Me.Car6List = New System.Windows.Forms.ComboBox()
        Me.Car3List = New System.Windows.Forms.ComboBox()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.OK = New System.Windows.Forms.Button()
        Me.Driver1List = New System.Windows.Forms.ComboBox()
        Me.Driver2List = New System.Windows.Forms.ComboBox()
        Me.Driver3List = New System.Windows.Forms.ComboBox()
        Me.Driver4List = New System.Windows.Forms.ComboBox()
        Me.Driver5List = New System.Windows.Forms.ComboBox()
        Me.Driver6List = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.QualifyTime = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.RaceLimit = New System.Windows.Forms.NumericUpDown()
        Me.Throttle1List = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Throttle2List = New System.Windows.Forms.ComboBox()
        Me.Throttle3List = New System.Windows.Forms.ComboBox()
        Me.Throttle4List = New System.Windows.Forms.ComboBox()
        Me.Throttle5List = New System.Windows.Forms.ComboBox()
        Me.Throttle6List = New System.Windows.Forms.ComboBox()
        Me.Pace1 = New System.Windows.Forms.CheckBox()
        Me.Pace2 = New System.Windows.Forms.CheckBox()
        Me.Pace3 = New System.Windows.Forms.CheckBox()
        Me.Pace4 = New System.Windows.Forms.CheckBox()
        Me.Pace5 = New System.Windows.Forms.CheckBox()
        Me.Pace6 = New System.Windows.Forms.CheckBox()
        Me.StartFuel1 = New System.Windows.Forms.NumericUpDown()
        Me.StartFuel2 = New System.Windows.Forms.NumericUpDown()
        Me.StartFuel3 = New System.Windows.Forms.NumericUpDown()
        Me.StartFuel4 = New System.Windows.Forms.NumericUpDown()
        Me.StartFuel5 = New System.Windows.Forms.NumericUpDown()
        Me.StartFuel6 = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.RaceUnitsLabel = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.RaceTypeList = New System.Windows.Forms.ComboBox()
        CType(Me.QualifyTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RaceLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartFuel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartFuel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartFuel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartFuel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartFuel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartFuel6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TrackList
        '
        Me.TrackList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrackList.FormattingEnabled = True
        Me.TrackList.Location = New System.Drawing.Point(92, 9)
        Me.TrackList.Name = "TrackList"
        Me.TrackList.Size = New System.Drawing.Size(220, 21)
        Me.TrackList.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Track Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Lane 1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Lane 2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 166)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Lane 3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 195)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Lane 4"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 224)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Lane 5"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 253)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Lane 6"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(89, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Driver"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(245, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Car"
        '
        'Car1List
        '
        Me.Car1List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Car1List.FormattingEnabled = True
        Me.Car1List.Location = New System.Drawing.Point(248, 105)
        Me.Car1List.Name = "Car1List"
        Me.Car1List.Size = New System.Drawing.Size(150, 21)
        Me.Car1List.TabIndex = 12
        '
        'Car2List
        '
        Me.Car2List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Car2List.FormattingEnabled = True
        Me.Car2List.Location = New System.Drawing.Point(248, 134)
        Me.Car2List.Name = "Car2List"
        Me.Car2List.Size = New System.Drawing.Size(150, 21)
        Me.Car2List.TabIndex = 13
        '
        'Car4List
        '
        Me.Car4List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Car4List.FormattingEnabled = True
        Me.Car4List.Location = New System.Drawing.Point(248, 192)
        Me.Car4List.Name = "Car4List"
        Me.Car4List.Size = New System.Drawing.Size(150, 21)
        Me.Car4List.TabIndex = 18
        '
        'Car5List
        '
        Me.Car5List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Car5List.FormattingEnabled = True
        Me.Car5List.Location = New System.Drawing.Point(248, 221)
        Me.Car5List.Name = "Car5List"
        Me.Car5List.Size = New System.Drawing.Size(150, 21)
        Me.Car5List.TabIndex = 19
        '
        'Car6List
        '
        Me.Car6List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Car6List.FormattingEnabled = True
        Me.Car6List.Location = New System.Drawing.Point(248, 250)
        Me.Car6List.Name = "Car6List"
        Me.Car6List.Size = New System.Drawing.Size(150, 21)
        Me.Car6List.TabIndex = 20
        '
        'Car3List
        '
        Me.Car3List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Car3List.FormattingEnabled = True
        Me.Car3List.Location = New System.Drawing.Point(248, 163)
        Me.Car3List.Name = "Car3List"
        Me.Car3List.Size = New System.Drawing.Size(150, 21)
        Me.Car3List.TabIndex = 21
        '
        'Cancel
        '
        Me.Cancel.Location = New System.Drawing.Point(23, 299)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(74, 27)
        Me.Cancel.TabIndex = 22
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(624, 299)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(74, 27)
        Me.OK.TabIndex = 23
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Driver1List
        '
        Me.Driver1List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Driver1List.FormattingEnabled = True
        Me.Driver1List.Location = New System.Drawing.Point(92, 105)
        Me.Driver1List.Name = "Driver1List"
        Me.Driver1List.Size = New System.Drawing.Size(150, 21)
        Me.Driver1List.TabIndex = 10
        '
        'Driver2List
        '
        Me.Driver2List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Driver2List.FormattingEnabled = True
        Me.Driver2List.Location = New System.Drawing.Point(92, 134)
        Me.Driver2List.Name = "Driver2List"
        Me.Driver2List.Size = New System.Drawing.Size(150, 21)
        Me.Driver2List.TabIndex = 11
        '
        'Driver3List
        '
        Me.Driver3List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Driver3List.FormattingEnabled = True
        Me.Driver3List.Location = New System.Drawing.Point(92, 163)
        Me.Driver3List.Name = "Driver3List"
        Me.Driver3List.Size = New System.Drawing.Size(150, 21)
        Me.Driver3List.TabIndex = 14
        '
        'Driver4List
        '
        Me.Driver4List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Driver4List.FormattingEnabled = True
        Me.Driver4List.Location = New System.Drawing.Point(92, 192)
        Me.Driver4List.Name = "Driver4List"
        Me.Driver4List.Size = New System.Drawing.Size(150, 21)
        Me.Driver4List.TabIndex = 15
        '
        'Driver5List
        '
        Me.Driver5List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Driver5List.FormattingEnabled = True
        Me.Driver5List.Location = New System.Drawing.Point(92, 221)
        Me.Driver5List.Name = "Driver5List"
        Me.Driver5List.Size = New System.Drawing.Size(150, 21)
        Me.Driver5List.TabIndex = 16
        '
        'Driver6List
        '
        Me.Driver6List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Driver6List.FormattingEnabled = True
        Me.Driver6List.Location = New System.Drawing.Point(92, 250)
        Me.Driver6List.Name = "Driver6List"
        Me.Driver6List.Size = New System.Drawing.Size(150, 21)
        Me.Driver6List.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(342, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(97, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Qualification period"
        '
        'QualifyTime
        '
        Me.QualifyTime.Location = New System.Drawing.Point(560, 10)
        Me.QualifyTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.QualifyTime.Name = "QualifyTime"
        Me.QualifyTime.Size = New System.Drawing.Size(81, 20)
        Me.QualifyTime.TabIndex = 25
        Me.QualifyTime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(342, 37)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Race type"
        '
        'RaceLimit
        '
        Me.RaceLimit.Location = New System.Drawing.Point(561, 35)
        Me.RaceLimit.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.RaceLimit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RaceLimit.Name = "RaceLimit"
        Me.RaceLimit.Size = New System.Drawing.Size(81, 20)
        Me.RaceLimit.TabIndex = 27
        Me.RaceLimit.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Throttle1List
        '
        Me.Throttle1List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Throttle1List.FormattingEnabled = True
        Me.Throttle1List.Location = New System.Drawing.Point(404, 105)
        Me.Throttle1List.Name = "Throttle1List"
        Me.Throttle1List.Size = New System.Drawing.Size(150, 21)
        Me.Throttle1List.TabIndex = 28
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(401, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Throttle"
        '
        'Throttle2List
        '
        Me.Throttle2List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Throttle2List.FormattingEnabled = True
        Me.Throttle2List.Location = New System.Drawing.Point(404, 134)
        Me.Throttle2List.Name = "Throttle2List"
        Me.Throttle2List.Size = New System.Drawing.Size(150, 21)
        Me.Throttle2List.TabIndex = 30
        '
        'Throttle3List
        '
        Me.Throttle3List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Throttle3List.FormattingEnabled = True
        Me.Throttle3List.Location = New System.Drawing.Point(404, 163)
        Me.Throttle3List.Name = "Throttle3List"
        Me.Throttle3List.Size = New System.Drawing.Size(150, 21)
        Me.Throttle3List.TabIndex = 31
        '
        'Throttle4List
        '
        Me.Throttle4List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Throttle4List.FormattingEnabled = True
        Me.Throttle4List.Location = New System.Drawing.Point(404, 192)
        Me.Throttle4List.Name = "Throttle4List"
        Me.Throttle4List.Size = New System.Drawing.Size(150, 21)
        Me.Throttle4List.TabIndex = 32
        '
        'Throttle5List
        '
        Me.Throttle5List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Throttle5List.FormattingEnabled = True
        Me.Throttle5List.Location = New System.Drawing.Point(405, 221)
        Me.Throttle5List.Name = "Throttle5List"
        Me.Throttle5List.Size = New System.Drawing.Size(150, 21)
        Me.Throttle5List.TabIndex = 33
        '
        'Throttle6List
        '
        Me.Throttle6List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Throttle6List.FormattingEnabled = True
        Me.Throttle6List.Location = New System.Drawing.Point(405, 250)
        Me.Throttle6List.Name = "Throttle6List"
        Me.Throttle6List.Size = New System.Drawing.Size(150, 21)
        Me.Throttle6List.TabIndex = 34
        '
        'Pace1
        '
        Me.Pace1.AutoSize = True
        Me.Pace1.Location = New System.Drawing.Point(650, 105)
        Me.Pace1.Name = "Pace1"
        Me.Pace1.Size = New System.Drawing.Size(15, 14)
        Me.Pace1.TabIndex = 35
        Me.Pace1.UseVisualStyleBackColor = True
        '
        'Pace2
        '
        Me.Pace2.AutoSize = True
        Me.Pace2.Location = New System.Drawing.Point(650, 136)
        Me.Pace2.Name = "Pace2"
        Me.Pace2.Size = New System.Drawing.Size(15, 14)
        Me.Pace2.TabIndex = 36
        Me.Pace2.UseVisualStyleBackColor = True
        '
        'Pace3
        '
        Me.Pace3.AutoSize = True
        Me.Pace3.Location = New System.Drawing.Point(650, 165)
        Me.Pace3.Name = "Pace3"
        Me.Pace3.Size = New System.Drawing.Size(15, 14)
        Me.Pace3.TabIndex = 37
        Me.Pace3.UseVisualStyleBackColor = True
        '
        'Pace4
        '
        Me.Pace4.AutoSize = True
        Me.Pace4.Location = New System.Drawing.Point(650, 194)
        Me.Pace4.Name = "Pace4"
        Me.Pace4.Size = New System.Drawing.Size(15, 14)
        Me.Pace4.TabIndex = 38
        Me.Pace4.UseVisualStyleBackColor = True
        '
        'Pace5
        '
        Me.Pace5.AutoSize = True
        Me.Pace5.Location = New System.Drawing.Point(650, 223)
        Me.Pace5.Name = "Pace5"
        Me.Pace5.Size = New System.Drawing.Size(15, 14)
        Me.Pace5.TabIndex = 39
        Me.Pace5.UseVisualStyleBackColor = True
        '
        'Pace6
        '
        Me.Pace6.AutoSize = True
        Me.Pace6.Location = New System.Drawing.Point(650, 252)
        Me.Pace6.Name = "Pace6"
        Me.Pace6.Size = New System.Drawing.Size(15, 14)
        Me.Pace6.TabIndex = 40
        Me.Pace6.UseVisualStyleBackColor = True
        '
        'StartFuel1
        '
        Me.StartFuel1.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.StartFuel1.Location = New System.Drawing.Point(560, 105)
        Me.StartFuel1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.StartFuel1.Name = "StartFuel1"
        Me.StartFuel1.Size = New System.Drawing.Size(81, 20)
        Me.StartFuel1.TabIndex = 41
        Me.StartFuel1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'StartFuel2
        '
        Me.StartFuel2.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.StartFuel2.Location = New System.Drawing.Point(561, 134)
        Me.StartFuel2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.StartFuel2.Name = "StartFuel2"
        Me.StartFuel2.Size = New System.Drawing.Size(80, 20)
        Me.StartFuel2.TabIndex = 42
        Me.StartFuel2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'StartFuel3
        '
        Me.StartFuel3.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.StartFuel3.Location = New System.Drawing.Point(560, 163)
        Me.StartFuel3.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.StartFuel3.Name = "StartFuel3"
        Me.StartFuel3.Size = New System.Drawing.Size(81, 20)
        Me.StartFuel3.TabIndex = 43
        Me.StartFuel3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'StartFuel4
        '
        Me.StartFuel4.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.StartFuel4.Location = New System.Drawing.Point(560, 192)
        Me.StartFuel4.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.StartFuel4.Name = "StartFuel4"
        Me.StartFuel4.Size = New System.Drawing.Size(81, 20)
        Me.StartFuel4.TabIndex = 44
        Me.StartFuel4.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'StartFuel5
        '
        Me.StartFuel5.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.StartFuel5.Location = New System.Drawing.Point(561, 221)
        Me.StartFuel5.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.StartFuel5.Name = "StartFuel5"
        Me.StartFuel5.Size = New System.Drawing.Size(80, 20)
        Me.StartFuel5.TabIndex = 45
        Me.StartFuel5.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'StartFuel6
        '
        Me.StartFuel6.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.StartFuel6.Location = New System.Drawing.Point(560, 250)
        Me.StartFuel6.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.StartFuel6.Name = "StartFuel6"
        Me.StartFuel6.Size = New System.Drawing.Size(81, 20)
        Me.StartFuel6.TabIndex = 46
        Me.StartFuel6.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(558, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 13)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Start Fuel (%)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(647, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 13)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "Pace Car"
        '
        'RaceUnitsLabel
        '
        Me.RaceUnitsLabel.AutoSize = True
        Me.RaceUnitsLabel.Location = New System.Drawing.Point(647, 37)
        Me.RaceUnitsLabel.Name = "RaceUnitsLabel"
        Me.RaceUnitsLabel.Size = New System.Drawing.Size(26, 13)
        Me.RaceUnitsLabel.TabIndex = 49
        Me.RaceUnitsLabel.Text = "laps"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(647, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 13)
        Me.Label16.TabIndex = 50
        Me.Label16.Text = "minutes"
        '
        'RaceTypeList
        '
        Me.RaceTypeList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RaceTypeList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RaceTypeList.FormattingEnabled = True
        Me.RaceTypeList.Location = New System.Drawing.Point(448, 34)
        Me.RaceTypeList.Name = "RaceTypeList"
        Me.RaceTypeList.Size = New System.Drawing.Size(106, 21)
        Me.RaceTypeList.TabIndex = 51
        '
        'RaceSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 340)
        Me.Controls.Add(Me.RaceTypeList)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.RaceUnitsLabel)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.StartFuel6)
        Me.Controls.Add(Me.StartFuel5)
        Me.Controls.Add(Me.StartFuel4)
        Me.Controls.Add(Me.StartFuel3)
        Me.Controls.Add(Me.StartFuel2)
        Me.Controls.Add(Me.StartFuel1)
        Me.Controls.Add(Me.Pace6)
        Me.Controls.Add(Me.Pace5)
        Me.Controls.Add(Me.Pace4)
        Me.Controls.Add(Me.Pace3)
        Me.Controls.Add(Me.Pace2)
        Me.Controls.Add(Me.Pace1)
        Me.Controls.Add(Me.Throttle6List)
        Me.Controls.Add(Me.Throttle5List)
        Me.Controls.Add(Me.Throttle4List)
        Me.Controls.Add(Me.Throttle3List)
        Me.Controls.Add(Me.Throttle2List)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Throttle1List)
        Me.Controls.Add(Me.RaceLimit)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.QualifyTime)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.Car3List)
        Me.Controls.Add(Me.Car6List)
        Me.Controls.Add(Me.Car5List)
        Me.Controls.Add(Me.Car4List)
        Me.Controls.Add(Me.Driver6List)
        Me.Controls.Add(Me.Driver5List)
        Me.Controls.Add(Me.Driver4List)
        Me.Controls.Add(Me.Driver3List)
        Me.Controls.Add(Me.Car2List)
        Me.Controls.Add(Me.Car1List)
        Me.Controls.Add(Me.Driver2List)
        Me.Controls.Add(Me.Driver1List)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TrackList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RaceSettings"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "RaceSettings"
        CType(Me.QualifyTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RaceLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartFuel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartFuel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartFuel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartFuel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartFuel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartFuel6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TrackList As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Car1List As System.Windows.Forms.ComboBox
    Friend WithEvents Car2List As System.Windows.Forms.ComboBox
    Friend WithEvents Car4List As System.Windows.Forms.ComboBox
    Friend WithEvents Car5List As System.Windows.Forms.ComboBox
    Friend WithEvents Car6List As System.Windows.Forms.ComboBox
    Friend WithEvents Car3List As System.Windows.Forms.ComboBox
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Driver1List As System.Windows.Forms.ComboBox
    Friend WithEvents Driver2List As System.Windows.Forms.ComboBox
    Friend WithEvents Driver3List As System.Windows.Forms.ComboBox
    Friend WithEvents Driver4List As System.Windows.Forms.ComboBox
    Friend WithEvents Driver5List As System.Windows.Forms.ComboBox
    Friend WithEvents Driver6List As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents QualifyTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents RaceLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Throttle1List As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Throttle2List As System.Windows.Forms.ComboBox
    Friend WithEvents Throttle3List As System.Windows.Forms.ComboBox
    Friend WithEvents Throttle4List As System.Windows.Forms.ComboBox
    Friend WithEvents Throttle5List As System.Windows.Forms.ComboBox
    Friend WithEvents Throttle6List As System.Windows.Forms.ComboBox
    Friend WithEvents Pace1 As System.Windows.Forms.CheckBox
    Friend WithEvents Pace2 As System.Windows.Forms.CheckBox
    Friend WithEvents Pace3 As System.Windows.Forms.CheckBox
    Friend WithEvents Pace4 As System.Windows.Forms.CheckBox
    Friend WithEvents Pace5 As System.Windows.Forms.CheckBox
    Friend WithEvents Pace6 As System.Windows.Forms.CheckBox
    Friend WithEvents StartFuel1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartFuel2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartFuel3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartFuel4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartFuel5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents StartFuel6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents RaceUnitsLabel As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents RaceTypeList As System.Windows.Forms.ComboBox
End Class
