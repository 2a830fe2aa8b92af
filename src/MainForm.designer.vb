Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.GMSImageCollection = New GMS.Instruments.Common.ImageCollection()
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisconnectMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AutoConnectMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TraceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RecordCarMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditPaceThrottleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RaceSettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResetMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.RaceStartMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RacePauseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RaceResumeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RaceStopMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThrottlesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResultsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LightsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.HistoryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebsiteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
        Me.LapTime6 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Driver1 = New System.Windows.Forms.Label()
        Me.LapTime5 = New GMS.Instruments.NumericLed.NumericLed()
        Me.LapTime4 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Driver2 = New System.Windows.Forms.Label()
        Me.LapTime3 = New GMS.Instruments.NumericLed.NumericLed()
        Me.LapTime2 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Driver3 = New System.Windows.Forms.Label()
        Me.DiffTime1 = New GMS.Instruments.NumericLed.NumericLed()
        Me.DiffTime3 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Driver4 = New System.Windows.Forms.Label()
        Me.DiffTime4 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Driver5 = New System.Windows.Forms.Label()
        Me.DiffTime5 = New GMS.Instruments.NumericLed.NumericLed()
        Me.DiffTime6 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Driver6 = New System.Windows.Forms.Label()
        Me.Lap1 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Lap2 = New GMS.Instruments.NumericLed.NumericLed()
        Me.DiffTime2 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Lap3 = New GMS.Instruments.NumericLed.NumericLed()
        Me.CarLabel = New System.Windows.Forms.Label()
        Me.Lap4 = New GMS.Instruments.NumericLed.NumericLed()
        Me.LapLabel = New System.Windows.Forms.Label()
        Me.Lap5 = New GMS.Instruments.NumericLed.NumericLed()
        Me.DiffTimeLabel = New System.Windows.Forms.Label()
        Me.Lap6 = New GMS.Instruments.NumericLed.NumericLed()
        Me.FuelLabel = New System.Windows.Forms.Label()
        Me.LapTime1 = New GMS.Instruments.NumericLed.NumericLed()
        Me.LapTimeLabel = New System.Windows.Forms.Label()
        Me.BestTime1 = New GMS.Instruments.NumericLed.NumericLed()
        Me.BestTime2 = New GMS.Instruments.NumericLed.NumericLed()
        Me.BestTime3 = New GMS.Instruments.NumericLed.NumericLed()
        Me.BestTime4 = New GMS.Instruments.NumericLed.NumericLed()
        Me.BestTime5 = New GMS.Instruments.NumericLed.NumericLed()
        Me.BestTime6 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Fuel1 = New GMS.Instruments.AGauge.AGauge()
        Me.Caption1 = New GMS.Instruments.Common.Caption()
        Me.AngularScale1 = New GMS.Instruments.AGauge.AngularScale()
        Me.Annular1 = New GMS.Instruments.Common.Annular()
        Me.Annular2 = New GMS.Instruments.Common.Annular()
        Me.Needle1 = New GMS.Instruments.AGauge.Needle()
        Me.AngularTick1 = New GMS.Instruments.Common.AngularTick()
        Me.AngularTick2 = New GMS.Instruments.Common.AngularTick()
        Me.Fuel2 = New GMS.Instruments.AGauge.AGauge()
        Me.Caption2 = New GMS.Instruments.Common.Caption()
        Me.AngularScale2 = New GMS.Instruments.AGauge.AngularScale()
        Me.Annular3 = New GMS.Instruments.Common.Annular()
        Me.Annular4 = New GMS.Instruments.Common.Annular()
        Me.Needle2 = New GMS.Instruments.AGauge.Needle()
        Me.AngularTick3 = New GMS.Instruments.Common.AngularTick()
        Me.AngularTick4 = New GMS.Instruments.Common.AngularTick()
        Me.Fuel3 = New GMS.Instruments.AGauge.AGauge()
        Me.Caption3 = New GMS.Instruments.Common.Caption()
        Me.AngularScale3 = New GMS.Instruments.AGauge.AngularScale()
        Me.Annular5 = New GMS.Instruments.Common.Annular()
        Me.Annular6 = New GMS.Instruments.Common.Annular()
        Me.Needle3 = New GMS.Instruments.AGauge.Needle()
        Me.AngularTick5 = New GMS.Instruments.Common.AngularTick()
        Me.AngularTick6 = New GMS.Instruments.Common.AngularTick()
        Me.Caption4 = New GMS.Instruments.Common.Caption()
        Me.AngularScale4 = New GMS.Instruments.AGauge.AngularScale()
        Me.Annular7 = New GMS.Instruments.Common.Annular()
        Me.Annular8 = New GMS.Instruments.Common.Annular()
        Me.Needle4 = New GMS.Instruments.AGauge.Needle()
        Me.AngularTick7 = New GMS.Instruments.Common.AngularTick()
        Me.AngularTick8 = New GMS.Instruments.Common.AngularTick()
        Me.Fuel4 = New GMS.Instruments.AGauge.AGauge()
        Me.Caption5 = New GMS.Instruments.Common.Caption()
        Me.AngularScale5 = New GMS.Instruments.AGauge.AngularScale()
        Me.Annular9 = New GMS.Instruments.Common.Annular()
        Me.Annular10 = New GMS.Instruments.Common.Annular()
        Me.Needle5 = New GMS.Instruments.AGauge.Needle()
        Me.AngularTick9 = New GMS.Instruments.Common.AngularTick()
        Me.AngularTick10 = New GMS.Instruments.Common.AngularTick()
        Me.Fuel5 = New GMS.Instruments.AGauge.AGauge()
        Me.Caption6 = New GMS.Instruments.Common.Caption()
        Me.AngularScale6 = New GMS.Instruments.AGauge.AngularScale()
        Me.Annular11 = New GMS.Instruments.Common.Annular()
        Me.Annular12 = New GMS.Instruments.Common.Annular()
        Me.Needle6 = New GMS.Instruments.AGauge.Needle()
        Me.AngularTick11 = New GMS.Instruments.Common.AngularTick()
        Me.AngularTick12 = New GMS.Instruments.Common.AngularTick()
        Me.Fuel6 = New GMS.Instruments.AGauge.AGauge()
        Me.Caption7 = New GMS.Instruments.Common.Caption()
        Me.AngularScale7 = New GMS.Instruments.AGauge.AngularScale()
        Me.Annular13 = New GMS.Instruments.Common.Annular()
        Me.Annular14 = New GMS.Instruments.Common.Annular()
        Me.Needle7 = New GMS.Instruments.AGauge.Needle()
        Me.AngularTick13 = New GMS.Instruments.Common.AngularTick()
        Me.AngularTick14 = New GMS.Instruments.Common.AngularTick()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.Pitlane1 = New GMS.Instruments.LED.LED()
        Me.Pitlane2 = New GMS.Instruments.LED.LED()
        Me.Pitlane3 = New GMS.Instruments.LED.LED()
        Me.Pitlane4 = New GMS.Instruments.LED.LED()
        Me.Pitlane5 = New GMS.Instruments.LED.LED()
        Me.Pitlane6 = New GMS.Instruments.LED.LED()
        Me.SpeedUp1 = New System.Windows.Forms.Button()
        Me.LedCountdownClock = New GMS.Instruments.NumericLed.LEDCountdownClock()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.Picture2 = New System.Windows.Forms.PictureBox()
        Me.Picture3 = New System.Windows.Forms.PictureBox()
        Me.Picture4 = New System.Windows.Forms.PictureBox()
        Me.Picture5 = New System.Windows.Forms.PictureBox()
        Me.Picture6 = New System.Windows.Forms.PictureBox()
        Me.SpeedDown1 = New System.Windows.Forms.Button()
        Me.SpeedDown2 = New System.Windows.Forms.Button()
        Me.SpeedUp2 = New System.Windows.Forms.Button()
        Me.SpeedDown3 = New System.Windows.Forms.Button()
        Me.SpeedUp3 = New System.Windows.Forms.Button()
        Me.SpeedDown4 = New System.Windows.Forms.Button()
        Me.SpeedUp4 = New System.Windows.Forms.Button()
        Me.SpeedDown5 = New System.Windows.Forms.Button()
        Me.SpeedUp5 = New System.Windows.Forms.Button()
        Me.SpeedDown6 = New System.Windows.Forms.Button()
        Me.SpeedUp6 = New System.Windows.Forms.Button()
        Me.Variance1 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Variance2 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Variance3 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Variance4 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Variance5 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Variance6 = New GMS.Instruments.NumericLed.NumericLed()
        Me.Penalty1 = New GMS.Instruments.LED.LED()
        Me.Penalty2 = New GMS.Instruments.LED.LED()
        Me.Penalty3 = New GMS.Instruments.LED.LED()
        Me.Penalty4 = New GMS.Instruments.LED.LED()
        Me.Penalty5 = New GMS.Instruments.LED.LED()
        Me.Penalty6 = New GMS.Instruments.LED.LED()
        Me.MenuStrip.SuspendLayout()
        CType(Me.Fuel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fuel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fuel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fuel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fuel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fuel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pitlane1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pitlane2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pitlane3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pitlane4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pitlane5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pitlane6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Penalty1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Penalty2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Penalty3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Penalty4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Penalty5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Penalty6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GMSImageCollection
        '
        Me.GMSImageCollection.DataStream = CType(resources.GetObject("GMSImageCollection.DataStream"), GMS.Instruments.Common.XMLDataType)
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.RaceToolStripMenuItem, Me.ViewToolStripMenuItem, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(952, 24)
        Me.MenuStrip.TabIndex = 26
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectionMenuItem, Me.TraceMenuItem, Me.ToolStripSeparator5, Me.RecordCarMenuItem, Me.EditPaceThrottleMenuItem, Me.ToolStripSeparator1, Me.SettingsMenuItem, Me.DatabaseMenuItem, Me.ToolStripMenuItem2, Me.ExitMenuItem})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(35, 20)
        Me.FileMenu.Text = "File"
        '
        'ConnectionMenuItem
        '
        Me.ConnectionMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectMenuItem, Me.DisconnectMenuItem, Me.ToolStripSeparator4, Me.AutoConnectMenuItem})
        Me.ConnectionMenuItem.Name = "ConnectionMenuItem"
        Me.ConnectionMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ConnectionMenuItem.Text = "Connection"
        '
        'ConnectMenuItem
        '
        Me.ConnectMenuItem.Name = "ConnectMenuItem"
        Me.ConnectMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ConnectMenuItem.Text = "Connect"
        '
        'DisconnectMenuItem
        '
        Me.DisconnectMenuItem.Name = "DisconnectMenuItem"
        Me.DisconnectMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.DisconnectMenuItem.Text = "Disconnect"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(148, 6)
        '
        'AutoConnectMenuItem
        '
        Me.AutoConnectMenuItem.Name = "AutoConnectMenuItem"
        Me.AutoConnectMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.AutoConnectMenuItem.Text = "Auto Connect"
        '
        'TraceMenuItem
        '
        Me.TraceMenuItem.Name = "TraceMenuItem"
        Me.TraceMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.TraceMenuItem.Text = "Trace connection..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(177, 6)
        '
        'RecordCarMenuItem
        '
        Me.RecordCarMenuItem.Name = "RecordCarMenuItem"
        Me.RecordCarMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RecordCarMenuItem.Text = "Record car..."
        '
        'EditPaceThrottleMenuItem
        '
        Me.EditPaceThrottleMenuItem.Name = "EditPaceThrottleMenuItem"
        Me.EditPaceThrottleMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EditPaceThrottleMenuItem.Text = "Edit pace throttle..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'SettingsMenuItem
        '
        Me.SettingsMenuItem.Name = "SettingsMenuItem"
        Me.SettingsMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SettingsMenuItem.Text = "Preferences..."
        '
        'DatabaseMenuItem
        '
        Me.DatabaseMenuItem.Name = "DatabaseMenuItem"
        Me.DatabaseMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DatabaseMenuItem.Text = "Database..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(177, 6)
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitMenuItem.Text = "Exit"
        '
        'RaceToolStripMenuItem
        '
        Me.RaceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RaceSettingsMenuItem, Me.ToolStripSeparator2, Me.ResetMenuItem, Me.ToolStripSeparator3, Me.RaceStartMenuItem, Me.RacePauseMenuItem, Me.RaceResumeMenuItem, Me.RaceStopMenuItem})
        Me.RaceToolStripMenuItem.Name = "RaceToolStripMenuItem"
        Me.RaceToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.RaceToolStripMenuItem.Text = "Race"
        '
        'RaceSettingsMenuItem
        '
        Me.RaceSettingsMenuItem.Name = "RaceSettingsMenuItem"
        Me.RaceSettingsMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RaceSettingsMenuItem.Text = "Race settings..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(189, 6)
        '
        'ResetMenuItem
        '
        Me.ResetMenuItem.Name = "ResetMenuItem"
        Me.ResetMenuItem.ShortcutKeyDisplayString = "F1"
        Me.ResetMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ResetMenuItem.Text = "Reset qualification"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(189, 6)
        '
        'RaceStartMenuItem
        '
        Me.RaceStartMenuItem.Name = "RaceStartMenuItem"
        Me.RaceStartMenuItem.ShortcutKeyDisplayString = "F2"
        Me.RaceStartMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RaceStartMenuItem.Text = "Start"
        '
        'RacePauseMenuItem
        '
        Me.RacePauseMenuItem.Name = "RacePauseMenuItem"
        Me.RacePauseMenuItem.ShortcutKeyDisplayString = "F3"
        Me.RacePauseMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RacePauseMenuItem.Text = "Pause"
        '
        'RaceResumeMenuItem
        '
        Me.RaceResumeMenuItem.Name = "RaceResumeMenuItem"
        Me.RaceResumeMenuItem.ShortcutKeyDisplayString = "F4"
        Me.RaceResumeMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RaceResumeMenuItem.Text = "Resume"
        '
        'RaceStopMenuItem
        '
        Me.RaceStopMenuItem.Name = "RaceStopMenuItem"
        Me.RaceStopMenuItem.ShortcutKeyDisplayString = "F5"
        Me.RaceStopMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RaceStopMenuItem.Text = "Stop"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ThrottlesMenuItem, Me.ResultsMenuItem, Me.LightsMenuItem, Me.ToolStripSeparator6, Me.HistoryMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'ThrottlesMenuItem
        '
        Me.ThrottlesMenuItem.Name = "ThrottlesMenuItem"
        Me.ThrottlesMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.ThrottlesMenuItem.Text = "Throttles"
        '
        'ResultsMenuItem
        '
        Me.ResultsMenuItem.Name = "ResultsMenuItem"
        Me.ResultsMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.ResultsMenuItem.Text = "Results"
        '
        'LightsMenuItem
        '
        Me.LightsMenuItem.Name = "LightsMenuItem"
        Me.LightsMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.LightsMenuItem.Text = "Lights"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(128, 6)
        '
        'HistoryMenuItem
        '
        Me.HistoryMenuItem.Name = "HistoryMenuItem"
        Me.HistoryMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.HistoryMenuItem.Text = "History..."
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpMenuItem, Me.UpdateMenuItem, Me.WebsiteMenuItem, Me.ToolStripMenuItem3, Me.AboutMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(40, 20)
        Me.HelpMenu.Text = "Help"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Name = "HelpMenuItem"
        Me.HelpMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.HelpMenuItem.Text = "Help"
        '
        'UpdateMenuItem
        '
        Me.UpdateMenuItem.Name = "UpdateMenuItem"
        Me.UpdateMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.UpdateMenuItem.Text = "Check for updates"
        '
        'WebsiteMenuItem
        '
        Me.WebsiteMenuItem.Name = "WebsiteMenuItem"
        Me.WebsiteMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.WebsiteMenuItem.Text = "SSDC website"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(170, 6)
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.AboutMenuItem.Text = "About"
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'ContentPanel
        '
        Me.ContentPanel.AutoScroll = True
        Me.ContentPanel.Size = New System.Drawing.Size(813, 542)
        '
        'LapTime6
        '
        Me.LapTime6.BackColor = System.Drawing.Color.White
        Me.LapTime6.BackPicture = Nothing
        Me.LapTime6.Digits = 5
        Me.LapTime6.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.LapTime6.Location = New System.Drawing.Point(221, 559)
        Me.LapTime6.Name = "LapTime6"
        Me.LapTime6.OffColor = System.Drawing.Color.WhiteSmoke
        Me.LapTime6.SegmentWidth = 5
        Me.LapTime6.Size = New System.Drawing.Size(133, 40)
        Me.LapTime6.Spacing = 5
        Me.LapTime6.Text = "0:000"
        '
        'Driver1
        '
        Me.Driver1.AutoSize = True
        Me.Driver1.Font = New System.Drawing.Font("Arial Narrow", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Driver1.ForeColor = System.Drawing.Color.Black
        Me.Driver1.Location = New System.Drawing.Point(-2, 61)
        Me.Driver1.Name = "Driver1"
        Me.Driver1.Size = New System.Drawing.Size(152, 63)
        Me.Driver1.TabIndex = 119
        Me.Driver1.Text = "Driver"
        '
        'LapTime5
        '
        Me.LapTime5.BackColor = System.Drawing.Color.White
        Me.LapTime5.BackPicture = Nothing
        Me.LapTime5.Digits = 5
        Me.LapTime5.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.LapTime5.Location = New System.Drawing.Point(233, 451)
        Me.LapTime5.Name = "LapTime5"
        Me.LapTime5.OffColor = System.Drawing.Color.WhiteSmoke
        Me.LapTime5.SegmentWidth = 5
        Me.LapTime5.Size = New System.Drawing.Size(121, 41)
        Me.LapTime5.Spacing = 5
        Me.LapTime5.Text = "0:000"
        '
        'LapTime4
        '
        Me.LapTime4.BackColor = System.Drawing.Color.White
        Me.LapTime4.BackPicture = Nothing
        Me.LapTime4.Digits = 5
        Me.LapTime4.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.LapTime4.Location = New System.Drawing.Point(221, 348)
        Me.LapTime4.Name = "LapTime4"
        Me.LapTime4.OffColor = System.Drawing.Color.WhiteSmoke
        Me.LapTime4.SegmentWidth = 5
        Me.LapTime4.Size = New System.Drawing.Size(133, 39)
        Me.LapTime4.Spacing = 5
        Me.LapTime4.Text = "0:000"
        '
        'Driver2
        '
        Me.Driver2.AutoSize = True
        Me.Driver2.Font = New System.Drawing.Font("Arial Narrow", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Driver2.ForeColor = System.Drawing.Color.Black
        Me.Driver2.Location = New System.Drawing.Point(-2, 163)
        Me.Driver2.Name = "Driver2"
        Me.Driver2.Size = New System.Drawing.Size(152, 63)
        Me.Driver2.TabIndex = 120
        Me.Driver2.Text = "Driver"
        '
        'LapTime3
        '
        Me.LapTime3.BackColor = System.Drawing.Color.White
        Me.LapTime3.BackPicture = Nothing
        Me.LapTime3.Digits = 5
        Me.LapTime3.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.LapTime3.Location = New System.Drawing.Point(221, 259)
        Me.LapTime3.Name = "LapTime3"
        Me.LapTime3.OffColor = System.Drawing.Color.WhiteSmoke
        Me.LapTime3.SegmentWidth = 5
        Me.LapTime3.Size = New System.Drawing.Size(133, 32)
        Me.LapTime3.Spacing = 5
        Me.LapTime3.Text = "0:000"
        '
        'LapTime2
        '
        Me.LapTime2.BackColor = System.Drawing.Color.White
        Me.LapTime2.BackPicture = Nothing
        Me.LapTime2.Digits = 5
        Me.LapTime2.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.LapTime2.Location = New System.Drawing.Point(221, 163)
        Me.LapTime2.Name = "LapTime2"
        Me.LapTime2.OffColor = System.Drawing.Color.WhiteSmoke
        Me.LapTime2.SegmentWidth = 5
        Me.LapTime2.Size = New System.Drawing.Size(133, 39)
        Me.LapTime2.Spacing = 5
        Me.LapTime2.Text = "0:000"
        '
        'Driver3
        '
        Me.Driver3.AutoSize = True
        Me.Driver3.Font = New System.Drawing.Font("Arial Narrow", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Driver3.ForeColor = System.Drawing.Color.Black
        Me.Driver3.Location = New System.Drawing.Point(-2, 264)
        Me.Driver3.Name = "Driver3"
        Me.Driver3.Size = New System.Drawing.Size(152, 63)
        Me.Driver3.TabIndex = 121
        Me.Driver3.Text = "Driver"
        '
        'DiffTime1
        '
        Me.DiffTime1.BackColor = System.Drawing.Color.White
        Me.DiffTime1.BackPicture = Nothing
        Me.DiffTime1.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.DiffTime1.Location = New System.Drawing.Point(547, 71)
        Me.DiffTime1.Name = "DiffTime1"
        Me.DiffTime1.OffColor = System.Drawing.Color.WhiteSmoke
        Me.DiffTime1.OnColor = System.Drawing.Color.LimeGreen
        Me.DiffTime1.SegmentWidth = 5
        Me.DiffTime1.Size = New System.Drawing.Size(187, 75)
        Me.DiffTime1.Spacing = 5
        Me.DiffTime1.Text = "0:000"
        '
        'DiffTime3
        '
        Me.DiffTime3.BackColor = System.Drawing.Color.White
        Me.DiffTime3.BackPicture = Nothing
        Me.DiffTime3.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.DiffTime3.Location = New System.Drawing.Point(547, 264)
        Me.DiffTime3.Name = "DiffTime3"
        Me.DiffTime3.OffColor = System.Drawing.Color.WhiteSmoke
        Me.DiffTime3.OnColor = System.Drawing.Color.Red
        Me.DiffTime3.SegmentWidth = 5
        Me.DiffTime3.Size = New System.Drawing.Size(187, 75)
        Me.DiffTime3.Spacing = 5
        Me.DiffTime3.Text = "0:000"
        '
        'Driver4
        '
        Me.Driver4.AutoSize = True
        Me.Driver4.Font = New System.Drawing.Font("Arial Narrow", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Driver4.ForeColor = System.Drawing.Color.Black
        Me.Driver4.Location = New System.Drawing.Point(-2, 358)
        Me.Driver4.Name = "Driver4"
        Me.Driver4.Size = New System.Drawing.Size(152, 63)
        Me.Driver4.TabIndex = 122
        Me.Driver4.Text = "Driver"
        '
        'DiffTime4
        '
        Me.DiffTime4.BackColor = System.Drawing.Color.White
        Me.DiffTime4.BackPicture = Nothing
        Me.DiffTime4.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.DiffTime4.Location = New System.Drawing.Point(547, 353)
        Me.DiffTime4.Name = "DiffTime4"
        Me.DiffTime4.OffColor = System.Drawing.Color.WhiteSmoke
        Me.DiffTime4.OnColor = System.Drawing.Color.Red
        Me.DiffTime4.SegmentWidth = 5
        Me.DiffTime4.Size = New System.Drawing.Size(187, 75)
        Me.DiffTime4.Spacing = 5
        Me.DiffTime4.Text = "0:000"
        '
        'Driver5
        '
        Me.Driver5.AutoSize = True
        Me.Driver5.Font = New System.Drawing.Font("Arial Narrow", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Driver5.ForeColor = System.Drawing.Color.Black
        Me.Driver5.Location = New System.Drawing.Point(-2, 466)
        Me.Driver5.Name = "Driver5"
        Me.Driver5.Size = New System.Drawing.Size(152, 63)
        Me.Driver5.TabIndex = 123
        Me.Driver5.Text = "Driver"
        '
        'DiffTime5
        '
        Me.DiffTime5.BackColor = System.Drawing.Color.White
        Me.DiffTime5.BackPicture = Nothing
        Me.DiffTime5.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.DiffTime5.Location = New System.Drawing.Point(547, 456)
        Me.DiffTime5.Name = "DiffTime5"
        Me.DiffTime5.OffColor = System.Drawing.Color.WhiteSmoke
        Me.DiffTime5.OnColor = System.Drawing.Color.Red
        Me.DiffTime5.SegmentWidth = 5
        Me.DiffTime5.Size = New System.Drawing.Size(187, 75)
        Me.DiffTime5.Spacing = 5
        Me.DiffTime5.Text = "0:000"
        '
        'DiffTime6
        '
        Me.DiffTime6.BackColor = System.Drawing.Color.White
        Me.DiffTime6.BackPicture = Nothing
        Me.DiffTime6.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.DiffTime6.Location = New System.Drawing.Point(547, 555)
        Me.DiffTime6.Name = "DiffTime6"
        Me.DiffTime6.OffColor = System.Drawing.Color.WhiteSmoke
        Me.DiffTime6.OnColor = System.Drawing.Color.Red
        Me.DiffTime6.SegmentWidth = 5
        Me.DiffTime6.Size = New System.Drawing.Size(187, 75)
        Me.DiffTime6.Spacing = 5
        Me.DiffTime6.Text = "0:000"
        '
        'Driver6
        '
        Me.Driver6.AutoSize = True
        Me.Driver6.Font = New System.Drawing.Font("Arial Narrow", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Driver6.ForeColor = System.Drawing.Color.Black
        Me.Driver6.Location = New System.Drawing.Point(-2, 570)
        Me.Driver6.Name = "Driver6"
        Me.Driver6.Size = New System.Drawing.Size(152, 63)
        Me.Driver6.TabIndex = 124
        Me.Driver6.Text = "Driver"
        '
        'Lap1
        '
        Me.Lap1.BackColor = System.Drawing.Color.White
        Me.Lap1.BackPicture = Nothing
        Me.Lap1.Digits = 3
        Me.Lap1.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.Lap1.Location = New System.Drawing.Point(762, 71)
        Me.Lap1.Name = "Lap1"
        Me.Lap1.OffColor = System.Drawing.Color.WhiteSmoke
        Me.Lap1.SegmentWidth = 5
        Me.Lap1.Size = New System.Drawing.Size(100, 75)
        Me.Lap1.Spacing = 5
        Me.Lap1.Text = "0:000"
        '
        'Lap2
        '
        Me.Lap2.BackColor = System.Drawing.Color.White
        Me.Lap2.BackPicture = Nothing
        Me.Lap2.Digits = 3
        Me.Lap2.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.Lap2.Location = New System.Drawing.Point(762, 168)
        Me.Lap2.Name = "Lap2"
        Me.Lap2.OffColor = System.Drawing.Color.WhiteSmoke
        Me.Lap2.SegmentWidth = 5
        Me.Lap2.Size = New System.Drawing.Size(100, 75)
        Me.Lap2.Spacing = 5
        Me.Lap2.Text = "0:000"
        '
        'DiffTime2
        '
        Me.DiffTime2.BackColor = System.Drawing.Color.White
        Me.DiffTime2.BackPicture = Nothing
        Me.DiffTime2.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.DiffTime2.Location = New System.Drawing.Point(547, 168)
        Me.DiffTime2.Name = "DiffTime2"
        Me.DiffTime2.OffColor = System.Drawing.Color.WhiteSmoke
        Me.DiffTime2.OnColor = System.Drawing.Color.Red
        Me.DiffTime2.SegmentWidth = 5
        Me.DiffTime2.Size = New System.Drawing.Size(187, 75)
        Me.DiffTime2.Spacing = 5
        Me.DiffTime2.Text = "0:000"
        '
        'Lap3
        '
        Me.Lap3.BackColor = System.Drawing.Color.White
        Me.Lap3.BackPicture = Nothing
        Me.Lap3.Digits = 3
        Me.Lap3.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.Lap3.Location = New System.Drawing.Point(762, 264)
        Me.Lap3.Name = "Lap3"
        Me.Lap3.OffColor = System.Drawing.Color.WhiteSmoke
        Me.Lap3.SegmentWidth = 5
        Me.Lap3.Size = New System.Drawing.Size(100, 75)
        Me.Lap3.Spacing = 5
        Me.Lap3.Text = "0:000"
        '
        'CarLabel
        '
        Me.CarLabel.AutoSize = True
        Me.CarLabel.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CarLabel.ForeColor = System.Drawing.Color.Black
        Me.CarLabel.Location = New System.Drawing.Point(3, 24)
        Me.CarLabel.Name = "CarLabel"
        Me.CarLabel.Size = New System.Drawing.Size(61, 32)
        Me.CarLabel.TabIndex = 59
        Me.CarLabel.Text = "Car"
        '
        'Lap4
        '
        Me.Lap4.BackColor = System.Drawing.Color.White
        Me.Lap4.BackPicture = Nothing
        Me.Lap4.Digits = 3
        Me.Lap4.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.Lap4.Location = New System.Drawing.Point(762, 353)
        Me.Lap4.Name = "Lap4"
        Me.Lap4.OffColor = System.Drawing.Color.WhiteSmoke
        Me.Lap4.SegmentWidth = 5
        Me.Lap4.Size = New System.Drawing.Size(100, 75)
        Me.Lap4.Spacing = 5
        Me.Lap4.Text = "0:000"
        '
        'LapLabel
        '
        Me.LapLabel.AutoSize = True
        Me.LapLabel.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LapLabel.ForeColor = System.Drawing.Color.Black
        Me.LapLabel.Location = New System.Drawing.Point(756, 27)
        Me.LapLabel.Name = "LapLabel"
        Me.LapLabel.Size = New System.Drawing.Size(64, 32)
        Me.LapLabel.TabIndex = 107
        Me.LapLabel.Text = "Lap"
        '
        'Lap5
        '
        Me.Lap5.BackColor = System.Drawing.Color.White
        Me.Lap5.BackPicture = Nothing
        Me.Lap5.Digits = 3
        Me.Lap5.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.Lap5.Location = New System.Drawing.Point(762, 456)
        Me.Lap5.Name = "Lap5"
        Me.Lap5.OffColor = System.Drawing.Color.WhiteSmoke
        Me.Lap5.SegmentWidth = 5
        Me.Lap5.Size = New System.Drawing.Size(100, 75)
        Me.Lap5.Spacing = 5
        Me.Lap5.Text = "0:000"
        '
        'DiffTimeLabel
        '
        Me.DiffTimeLabel.AutoSize = True
        Me.DiffTimeLabel.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiffTimeLabel.ForeColor = System.Drawing.Color.Black
        Me.DiffTimeLabel.Location = New System.Drawing.Point(567, 27)
        Me.DiffTimeLabel.Name = "DiffTimeLabel"
        Me.DiffTimeLabel.Size = New System.Drawing.Size(149, 32)
        Me.DiffTimeLabel.TabIndex = 82
        Me.DiffTimeLabel.Text = "Difference"
        '
        'Lap6
        '
        Me.Lap6.BackColor = System.Drawing.Color.White
        Me.Lap6.BackPicture = Nothing
        Me.Lap6.Digits = 3
        Me.Lap6.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.Lap6.Location = New System.Drawing.Point(762, 555)
        Me.Lap6.Name = "Lap6"
        Me.Lap6.OffColor = System.Drawing.Color.WhiteSmoke
        Me.Lap6.SegmentWidth = 5
        Me.Lap6.Size = New System.Drawing.Size(100, 75)
        Me.Lap6.Spacing = 5
        Me.Lap6.Text = "0:000"
        '
        'FuelLabel
        '
        Me.FuelLabel.AutoSize = True
        Me.FuelLabel.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FuelLabel.ForeColor = System.Drawing.Color.Black
        Me.FuelLabel.Location = New System.Drawing.Point(414, 24)
        Me.FuelLabel.Name = "FuelLabel"
        Me.FuelLabel.Size = New System.Drawing.Size(72, 32)
        Me.FuelLabel.TabIndex = 67
        Me.FuelLabel.Text = "Fuel"
        Me.FuelLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LapTime1
        '
        Me.LapTime1.BackColor = System.Drawing.Color.White
        Me.LapTime1.BackPicture = Nothing
        Me.LapTime1.Digits = 5
        Me.LapTime1.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.LapTime1.Location = New System.Drawing.Point(221, 59)
        Me.LapTime1.Name = "LapTime1"
        Me.LapTime1.OffColor = System.Drawing.Color.WhiteSmoke
        Me.LapTime1.SegmentWidth = 5
        Me.LapTime1.Size = New System.Drawing.Size(133, 40)
        Me.LapTime1.Spacing = 5
        Me.LapTime1.Text = "0:000"
        '
        'LapTimeLabel
        '
        Me.LapTimeLabel.AutoSize = True
        Me.LapTimeLabel.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LapTimeLabel.ForeColor = System.Drawing.Color.Black
        Me.LapTimeLabel.Location = New System.Drawing.Point(215, 24)
        Me.LapTimeLabel.Name = "LapTimeLabel"
        Me.LapTimeLabel.Size = New System.Drawing.Size(139, 32)
        Me.LapTimeLabel.TabIndex = 60
        Me.LapTimeLabel.Text = "Lap Time"
        '
        'BestTime1
        '
        Me.BestTime1.BackColor = System.Drawing.Color.White
        Me.BestTime1.BackPicture = Nothing
        Me.BestTime1.Digits = 5
        Me.BestTime1.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.BestTime1.Location = New System.Drawing.Point(221, 98)
        Me.BestTime1.Name = "BestTime1"
        Me.BestTime1.OffColor = System.Drawing.Color.WhiteSmoke
        Me.BestTime1.SegmentWidth = 5
        Me.BestTime1.Size = New System.Drawing.Size(133, 40)
        Me.BestTime1.Spacing = 5
        Me.BestTime1.Text = "0:000"
        '
        'BestTime2
        '
        Me.BestTime2.BackColor = System.Drawing.Color.White
        Me.BestTime2.BackPicture = Nothing
        Me.BestTime2.Digits = 5
        Me.BestTime2.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.BestTime2.Location = New System.Drawing.Point(221, 198)
        Me.BestTime2.Name = "BestTime2"
        Me.BestTime2.OffColor = System.Drawing.Color.WhiteSmoke
        Me.BestTime2.SegmentWidth = 5
        Me.BestTime2.Size = New System.Drawing.Size(133, 40)
        Me.BestTime2.Spacing = 5
        Me.BestTime2.Text = "0:000"
        '
        'BestTime3
        '
        Me.BestTime3.BackColor = System.Drawing.Color.White
        Me.BestTime3.BackPicture = Nothing
        Me.BestTime3.Digits = 5
        Me.BestTime3.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.BestTime3.Location = New System.Drawing.Point(221, 294)
        Me.BestTime3.Name = "BestTime3"
        Me.BestTime3.OffColor = System.Drawing.Color.WhiteSmoke
        Me.BestTime3.SegmentWidth = 5
        Me.BestTime3.Size = New System.Drawing.Size(133, 40)
        Me.BestTime3.Spacing = 5
        Me.BestTime3.Text = "0:000"
        '
        'BestTime4
        '
        Me.BestTime4.BackColor = System.Drawing.Color.White
        Me.BestTime4.BackPicture = Nothing
        Me.BestTime4.Digits = 5
        Me.BestTime4.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.BestTime4.Location = New System.Drawing.Point(221, 383)
        Me.BestTime4.Name = "BestTime4"
        Me.BestTime4.OffColor = System.Drawing.Color.WhiteSmoke
        Me.BestTime4.SegmentWidth = 5
        Me.BestTime4.Size = New System.Drawing.Size(133, 40)
        Me.BestTime4.Spacing = 5
        Me.BestTime4.Text = "0:000"
        '
        'BestTime5
        '
        Me.BestTime5.BackColor = System.Drawing.Color.White
        Me.BestTime5.BackPicture = Nothing
        Me.BestTime5.Digits = 5
        Me.BestTime5.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.BestTime5.Location = New System.Drawing.Point(221, 489)
        Me.BestTime5.Name = "BestTime5"
        Me.BestTime5.OffColor = System.Drawing.Color.WhiteSmoke
        Me.BestTime5.SegmentWidth = 5
        Me.BestTime5.Size = New System.Drawing.Size(133, 40)
        Me.BestTime5.Spacing = 5
        Me.BestTime5.Text = "0:000"
        '
        'BestTime6
        '
        Me.BestTime6.BackColor = System.Drawing.Color.White
        Me.BestTime6.BackPicture = Nothing
        Me.BestTime6.Digits = 5
        Me.BestTime6.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.BestTime6.Location = New System.Drawing.Point(221, 593)
        Me.BestTime6.Name = "BestTime6"
        Me.BestTime6.OffColor = System.Drawing.Color.WhiteSmoke
        Me.BestTime6.SegmentWidth = 5
        Me.BestTime6.Size = New System.Drawing.Size(133, 40)
        Me.BestTime6.Spacing = 5
        Me.BestTime6.Text = "0:000"
        '
        'Fuel1
        '
        Me.Fuel1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Fuel1.Captions.Add(Me.Caption1)
        Me.Fuel1.Captions.Add(Me.Caption1)
        Me.Fuel1.Images = Me.GMSImageCollection
        Me.Fuel1.Location = New System.Drawing.Point(388, 63)
        Me.Fuel1.Name = "Fuel1"
        Me.Fuel1.Scales.Add(Me.AngularScale1)
        Me.Fuel1.Scales.Add(Me.AngularScale1)
        Me.Fuel1.Size = New System.Drawing.Size(111, 61)
        Me.Fuel1.TabIndex = 140
        '
        'Caption1
        '
        Me.Caption1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption1.MultilineSpacing = 0.0!
        Me.Caption1.Position.X = 0.0!
        Me.Caption1.Position.Y = -0.3!
        Me.Caption1.Text = "FUEL"
        '
        'AngularScale1
        '
        Me.AngularScale1.Annulars.Add(Me.Annular1)
        Me.AngularScale1.Annulars.Add(Me.Annular2)
        Me.AngularScale1.Annulars.Add(Me.Annular1)
        Me.AngularScale1.Annulars.Add(Me.Annular2)
        Me.AngularScale1.MaxValue = 4.0R
        Me.AngularScale1.Needles.Add(Me.Needle1)
        Me.AngularScale1.Needles.Add(Me.Needle1)
        Me.AngularScale1.Position.X = 0.0!
        Me.AngularScale1.Position.Y = -0.9!
        Me.AngularScale1.StartAngle = 290.0!
        Me.AngularScale1.StopAngle = 70.0!
        Me.AngularScale1.Ticks.Add(Me.AngularTick1)
        Me.AngularScale1.Ticks.Add(Me.AngularTick2)
        Me.AngularScale1.Ticks.Add(Me.AngularTick1)
        Me.AngularScale1.Ticks.Add(Me.AngularTick2)
        '
        'Annular1
        '
        Me.Annular1.BackColor = System.Drawing.Color.Red
        Me.Annular1.BorderColor = System.Drawing.Color.Red
        Me.Annular1.InnerRadius = 1.6!
        Me.Annular1.OuterRadius = 1.8!
        Me.Annular1.StopValue = 1.0R
        '
        'Annular2
        '
        Me.Annular2.BackColor = System.Drawing.Color.LimeGreen
        Me.Annular2.InnerRadius = 1.7!
        Me.Annular2.OuterRadius = 1.8!
        Me.Annular2.StartValue = 1.0R
        Me.Annular2.StopValue = 4.0R
        '
        'Needle1
        '
        Me.Needle1.LargeStep = 1.0R
        Me.Needle1.SnapIncrement = 1.0R
        Me.Needle1.Style = GMS.Instruments.Common.NeedleStyle.Style1
        Me.Needle1.Width = 0.15!
        Me.Needle1.Length = 1.5!
        '
        'AngularTick1
        '
        Me.AngularTick1.AutoCount = 4
        Me.AngularTick1.AutoTick = True
        Me.AngularTick1.Delta = 1.0!
        Me.AngularTick1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AngularTick1.LabelAlign = GMS.Instruments.Common.LabelAlignment.Center
        Me.AngularTick1.LabelColor = System.Drawing.Color.Black
        Me.AngularTick1.LabelType = GMS.Instruments.Common.LabelType.Text
        Me.AngularTick1.TextLabel = "E,1/4,1/2,3/4,F"
        Me.AngularTick1.InnerRadius = 1.6!
        Me.AngularTick1.OuterRadius = 1.8!
        Me.AngularTick1.Width = 0.17!
        Me.AngularTick1.StopValue = 4.0R
        Me.AngularTick1.LabelRadius = 1.4!
        '
        'AngularTick2
        '
        Me.AngularTick2.AutoCount = 8
        Me.AngularTick2.Delta = 0.3333333!
        Me.AngularTick2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.AngularTick2.LabelColor = System.Drawing.Color.Black
        Me.AngularTick2.LabelVisible = False
        Me.AngularTick2.InnerRadius = 1.7!
        Me.AngularTick2.OuterRadius = 1.8!
        Me.AngularTick2.Width = 0.1!
        Me.AngularTick2.StopValue = 4.0R
        Me.AngularTick2.LabelRadius = 1.0!
        '
        'Fuel2
        '
        Me.Fuel2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Fuel2.Captions.Add(Me.Caption2)
        Me.Fuel2.Captions.Add(Me.Caption2)
        Me.Fuel2.Images = Me.GMSImageCollection
        Me.Fuel2.Location = New System.Drawing.Point(388, 168)
        Me.Fuel2.Name = "Fuel2"
        Me.Fuel2.Scales.Add(Me.AngularScale2)
        Me.Fuel2.Scales.Add(Me.AngularScale2)
        Me.Fuel2.Size = New System.Drawing.Size(111, 61)
        Me.Fuel2.TabIndex = 166
        '
        'Caption2
        '
        Me.Caption2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption2.MultilineSpacing = 0.0!
        Me.Caption2.Position.X = 0.0!
        Me.Caption2.Position.Y = -0.3!
        Me.Caption2.Text = "FUEL"
        '
        'AngularScale2
        '
        Me.AngularScale2.Annulars.Add(Me.Annular3)
        Me.AngularScale2.Annulars.Add(Me.Annular4)
        Me.AngularScale2.Annulars.Add(Me.Annular3)
        Me.AngularScale2.Annulars.Add(Me.Annular4)
        Me.AngularScale2.MaxValue = 4.0R
        Me.AngularScale2.Needles.Add(Me.Needle2)
        Me.AngularScale2.Needles.Add(Me.Needle2)
        Me.AngularScale2.Position.X = 0.0!
        Me.AngularScale2.Position.Y = -0.9!
        Me.AngularScale2.StartAngle = 290.0!
        Me.AngularScale2.StopAngle = 70.0!
        Me.AngularScale2.Ticks.Add(Me.AngularTick3)
        Me.AngularScale2.Ticks.Add(Me.AngularTick4)
        Me.AngularScale2.Ticks.Add(Me.AngularTick3)
        Me.AngularScale2.Ticks.Add(Me.AngularTick4)
        '
        'Annular3
        '
        Me.Annular3.BackColor = System.Drawing.Color.Red
        Me.Annular3.BorderColor = System.Drawing.Color.Red
        Me.Annular3.InnerRadius = 1.6!
        Me.Annular3.OuterRadius = 1.8!
        Me.Annular3.StopValue = 1.0R
        '
        'Annular4
        '
        Me.Annular4.BackColor = System.Drawing.Color.LimeGreen
        Me.Annular4.InnerRadius = 1.7!
        Me.Annular4.OuterRadius = 1.8!
        Me.Annular4.StartValue = 1.0R
        Me.Annular4.StopValue = 4.0R
        '
        'Needle2
        '
        Me.Needle2.LargeStep = 1.0R
        Me.Needle2.SnapIncrement = 1.0R
        Me.Needle2.Style = GMS.Instruments.Common.NeedleStyle.Style1
        Me.Needle2.Width = 0.15!
        Me.Needle2.Length = 1.5!
        '
        'AngularTick3
        '
        Me.AngularTick3.AutoCount = 4
        Me.AngularTick3.AutoTick = True
        Me.AngularTick3.Delta = 1.0!
        Me.AngularTick3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AngularTick3.LabelAlign = GMS.Instruments.Common.LabelAlignment.Center
        Me.AngularTick3.LabelColor = System.Drawing.Color.Black
        Me.AngularTick3.LabelType = GMS.Instruments.Common.LabelType.Text
        Me.AngularTick3.TextLabel = "E,1/4,1/2,3/4,F"
        Me.AngularTick3.InnerRadius = 1.6!
        Me.AngularTick3.OuterRadius = 1.8!
        Me.AngularTick3.Width = 0.17!
        Me.AngularTick3.StopValue = 4.0R
        Me.AngularTick3.LabelRadius = 1.4!
        '
        'AngularTick4
        '
        Me.AngularTick4.AutoCount = 8
        Me.AngularTick4.Delta = 0.3333333!
        Me.AngularTick4.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.AngularTick4.LabelColor = System.Drawing.Color.Black
        Me.AngularTick4.LabelVisible = False
        Me.AngularTick4.InnerRadius = 1.7!
        Me.AngularTick4.OuterRadius = 1.8!
        Me.AngularTick4.Width = 0.1!
        Me.AngularTick4.StopValue = 4.0R
        Me.AngularTick4.LabelRadius = 1.0!
        '
        'Fuel3
        '
        Me.Fuel3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Fuel3.Captions.Add(Me.Caption3)
        Me.Fuel3.Captions.Add(Me.Caption3)
        Me.Fuel3.Images = Me.GMSImageCollection
        Me.Fuel3.Location = New System.Drawing.Point(388, 266)
        Me.Fuel3.Name = "Fuel3"
        Me.Fuel3.Scales.Add(Me.AngularScale3)
        Me.Fuel3.Scales.Add(Me.AngularScale3)
        Me.Fuel3.Size = New System.Drawing.Size(111, 61)
        Me.Fuel3.TabIndex = 167
        '
        'Caption3
        '
        Me.Caption3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption3.MultilineSpacing = 0.0!
        Me.Caption3.Position.X = 0.0!
        Me.Caption3.Position.Y = -0.3!
        Me.Caption3.Text = "FUEL"
        '
        'AngularScale3
        '
        Me.AngularScale3.Annulars.Add(Me.Annular5)
        Me.AngularScale3.Annulars.Add(Me.Annular6)
        Me.AngularScale3.Annulars.Add(Me.Annular5)
        Me.AngularScale3.Annulars.Add(Me.Annular6)
        Me.AngularScale3.MaxValue = 4.0R
        Me.AngularScale3.Needles.Add(Me.Needle3)
        Me.AngularScale3.Needles.Add(Me.Needle3)
        Me.AngularScale3.Position.X = 0.0!
        Me.AngularScale3.Position.Y = -0.9!
        Me.AngularScale3.StartAngle = 290.0!
        Me.AngularScale3.StopAngle = 70.0!
        Me.AngularScale3.Ticks.Add(Me.AngularTick5)
        Me.AngularScale3.Ticks.Add(Me.AngularTick6)
        Me.AngularScale3.Ticks.Add(Me.AngularTick5)
        Me.AngularScale3.Ticks.Add(Me.AngularTick6)
        '
        'Annular5
        '
        Me.Annular5.BackColor = System.Drawing.Color.Red
        Me.Annular5.BorderColor = System.Drawing.Color.Red
        Me.Annular5.InnerRadius = 1.6!
        Me.Annular5.OuterRadius = 1.8!
        Me.Annular5.StopValue = 1.0R
        '
        'Annular6
        '
        Me.Annular6.BackColor = System.Drawing.Color.LimeGreen
        Me.Annular6.InnerRadius = 1.7!
        Me.Annular6.OuterRadius = 1.8!
        Me.Annular6.StartValue = 1.0R
        Me.Annular6.StopValue = 4.0R
        '
        'Needle3
        '
        Me.Needle3.LargeStep = 1.0R
        Me.Needle3.SnapIncrement = 1.0R
        Me.Needle3.Style = GMS.Instruments.Common.NeedleStyle.Style1
        Me.Needle3.Width = 0.15!
        Me.Needle3.Length = 1.5!
        '
        'AngularTick5
        '
        Me.AngularTick5.AutoCount = 4
        Me.AngularTick5.AutoTick = True
        Me.AngularTick5.Delta = 1.0!
        Me.AngularTick5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AngularTick5.LabelAlign = GMS.Instruments.Common.LabelAlignment.Center
        Me.AngularTick5.LabelColor = System.Drawing.Color.Black
        Me.AngularTick5.LabelType = GMS.Instruments.Common.LabelType.Text
        Me.AngularTick5.TextLabel = "E,1/4,1/2,3/4,F"
        Me.AngularTick5.InnerRadius = 1.6!
        Me.AngularTick5.OuterRadius = 1.8!
        Me.AngularTick5.Width = 0.17!
        Me.AngularTick5.StopValue = 4.0R
        Me.AngularTick5.LabelRadius = 1.4!
        '
        'AngularTick6
        '
        Me.AngularTick6.AutoCount = 8
        Me.AngularTick6.Delta = 0.3333333!
        Me.AngularTick6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.AngularTick6.LabelColor = System.Drawing.Color.Black
        Me.AngularTick6.LabelVisible = False
        Me.AngularTick6.InnerRadius = 1.7!
        Me.AngularTick6.OuterRadius = 1.8!
        Me.AngularTick6.Width = 0.1!
        Me.AngularTick6.StopValue = 4.0R
        Me.AngularTick6.LabelRadius = 1.0!
        '
        'Caption4
        '
        Me.Caption4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption4.MultilineSpacing = 0.0!
        Me.Caption4.Position.X = 0.0!
        Me.Caption4.Position.Y = -0.3!
        Me.Caption4.Text = "FUEL"
        '
        'AngularScale4
        '
        Me.AngularScale4.Annulars.Add(Me.Annular7)
        Me.AngularScale4.Annulars.Add(Me.Annular8)
        Me.AngularScale4.Annulars.Add(Me.Annular7)
        Me.AngularScale4.Annulars.Add(Me.Annular8)
        Me.AngularScale4.MaxValue = 4.0R
        Me.AngularScale4.Needles.Add(Me.Needle4)
        Me.AngularScale4.Needles.Add(Me.Needle4)
        Me.AngularScale4.Position.X = 0.0!
        Me.AngularScale4.Position.Y = -0.9!
        Me.AngularScale4.StartAngle = 290.0!
        Me.AngularScale4.StopAngle = 70.0!
        Me.AngularScale4.Ticks.Add(Me.AngularTick7)
        Me.AngularScale4.Ticks.Add(Me.AngularTick8)
        Me.AngularScale4.Ticks.Add(Me.AngularTick7)
        Me.AngularScale4.Ticks.Add(Me.AngularTick8)
        '
        'Annular7
        '
        Me.Annular7.BackColor = System.Drawing.Color.Red
        Me.Annular7.BorderColor = System.Drawing.Color.Red
        Me.Annular7.InnerRadius = 1.6!
        Me.Annular7.OuterRadius = 1.8!
        Me.Annular7.StopValue = 1.0R
        '
        'Annular8
        '
        Me.Annular8.BackColor = System.Drawing.Color.LimeGreen
        Me.Annular8.InnerRadius = 1.7!
        Me.Annular8.OuterRadius = 1.8!
        Me.Annular8.StartValue = 1.0R
        Me.Annular8.StopValue = 4.0R
        '
        'Needle4
        '
        Me.Needle4.LargeStep = 1.0R
        Me.Needle4.SnapIncrement = 1.0R
        Me.Needle4.Style = GMS.Instruments.Common.NeedleStyle.Style1
        Me.Needle4.Width = 0.15!
        Me.Needle4.Length = 1.5!
        '
        'AngularTick7
        '
        Me.AngularTick7.AutoCount = 4
        Me.AngularTick7.AutoTick = True
        Me.AngularTick7.Delta = 1.0!
        Me.AngularTick7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AngularTick7.LabelAlign = GMS.Instruments.Common.LabelAlignment.Center
        Me.AngularTick7.LabelColor = System.Drawing.Color.Black
        Me.AngularTick7.LabelType = GMS.Instruments.Common.LabelType.Text
        Me.AngularTick7.TextLabel = "E,1/4,1/2,3/4,F"
        Me.AngularTick7.InnerRadius = 1.6!
        Me.AngularTick7.OuterRadius = 1.8!
        Me.AngularTick7.Width = 0.17!
        Me.AngularTick7.StopValue = 4.0R
        Me.AngularTick7.LabelRadius = 1.4!
        '
        'AngularTick8
        '
        Me.AngularTick8.AutoCount = 8
        Me.AngularTick8.Delta = 0.3333333!
        Me.AngularTick8.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.AngularTick8.LabelColor = System.Drawing.Color.Black
        Me.AngularTick8.LabelVisible = False
        Me.AngularTick8.InnerRadius = 1.7!
        Me.AngularTick8.OuterRadius = 1.8!
        Me.AngularTick8.Width = 0.1!
        Me.AngularTick8.StopValue = 4.0R
        Me.AngularTick8.LabelRadius = 1.0!
        '
        'Fuel4
        '
        Me.Fuel4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Fuel4.Captions.Add(Me.Caption5)
        Me.Fuel4.Captions.Add(Me.Caption5)
        Me.Fuel4.Images = Me.GMSImageCollection
        Me.Fuel4.Location = New System.Drawing.Point(388, 353)
        Me.Fuel4.Name = "Fuel4"
        Me.Fuel4.Scales.Add(Me.AngularScale5)
        Me.Fuel4.Scales.Add(Me.AngularScale5)
        Me.Fuel4.Size = New System.Drawing.Size(111, 61)
        Me.Fuel4.TabIndex = 169
        '
        'Caption5
        '
        Me.Caption5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption5.MultilineSpacing = 0.0!
        Me.Caption5.Position.X = 0.0!
        Me.Caption5.Position.Y = -0.3!
        Me.Caption5.Text = "FUEL"
        '
        'AngularScale5
        '
        Me.AngularScale5.Annulars.Add(Me.Annular9)
        Me.AngularScale5.Annulars.Add(Me.Annular10)
        Me.AngularScale5.Annulars.Add(Me.Annular9)
        Me.AngularScale5.Annulars.Add(Me.Annular10)
        Me.AngularScale5.MaxValue = 4.0R
        Me.AngularScale5.Needles.Add(Me.Needle5)
        Me.AngularScale5.Needles.Add(Me.Needle5)
        Me.AngularScale5.Position.X = 0.0!
        Me.AngularScale5.Position.Y = -0.9!
        Me.AngularScale5.StartAngle = 290.0!
        Me.AngularScale5.StopAngle = 70.0!
        Me.AngularScale5.Ticks.Add(Me.AngularTick9)
        Me.AngularScale5.Ticks.Add(Me.AngularTick10)
        Me.AngularScale5.Ticks.Add(Me.AngularTick9)
        Me.AngularScale5.Ticks.Add(Me.AngularTick10)
        '
        'Annular9
        '
        Me.Annular9.BackColor = System.Drawing.Color.Red
        Me.Annular9.BorderColor = System.Drawing.Color.Red
        Me.Annular9.InnerRadius = 1.6!
        Me.Annular9.OuterRadius = 1.8!
        Me.Annular9.StopValue = 1.0R
        '
        'Annular10
        '
        Me.Annular10.BackColor = System.Drawing.Color.LimeGreen
        Me.Annular10.InnerRadius = 1.7!
        Me.Annular10.OuterRadius = 1.8!
        Me.Annular10.StartValue = 1.0R
        Me.Annular10.StopValue = 4.0R
        '
        'Needle5
        '
        Me.Needle5.LargeStep = 1.0R
        Me.Needle5.SnapIncrement = 1.0R
        Me.Needle5.Style = GMS.Instruments.Common.NeedleStyle.Style1
        Me.Needle5.Width = 0.15!
        Me.Needle5.Length = 1.5!
        '
        'AngularTick9
        '
        Me.AngularTick9.AutoCount = 4
        Me.AngularTick9.AutoTick = True
        Me.AngularTick9.Delta = 1.0!
        Me.AngularTick9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AngularTick9.LabelAlign = GMS.Instruments.Common.LabelAlignment.Center
        Me.AngularTick9.LabelColor = System.Drawing.Color.Black
        Me.AngularTick9.LabelType = GMS.Instruments.Common.LabelType.Text
        Me.AngularTick9.TextLabel = "E,1/4,1/2,3/4,F"
        Me.AngularTick9.InnerRadius = 1.6!
        Me.AngularTick9.OuterRadius = 1.8!
        Me.AngularTick9.Width = 0.17!
        Me.AngularTick9.StopValue = 4.0R
        Me.AngularTick9.LabelRadius = 1.4!
        '
        'AngularTick10
        '
        Me.AngularTick10.AutoCount = 8
        Me.AngularTick10.Delta = 0.3333333!
        Me.AngularTick10.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.AngularTick10.LabelColor = System.Drawing.Color.Black
        Me.AngularTick10.LabelVisible = False
        Me.AngularTick10.InnerRadius = 1.7!
        Me.AngularTick10.OuterRadius = 1.8!
        Me.AngularTick10.Width = 0.1!
        Me.AngularTick10.StopValue = 4.0R
        Me.AngularTick10.LabelRadius = 1.0!
        '
        'Fuel5
        '
        Me.Fuel5.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Fuel5.Captions.Add(Me.Caption6)
        Me.Fuel5.Captions.Add(Me.Caption6)
        Me.Fuel5.Images = Me.GMSImageCollection
        Me.Fuel5.Location = New System.Drawing.Point(388, 451)
        Me.Fuel5.Name = "Fuel5"
        Me.Fuel5.Scales.Add(Me.AngularScale6)
        Me.Fuel5.Scales.Add(Me.AngularScale6)
        Me.Fuel5.Size = New System.Drawing.Size(111, 61)
        Me.Fuel5.TabIndex = 170
        '
        'Caption6
        '
        Me.Caption6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption6.MultilineSpacing = 0.0!
        Me.Caption6.Position.X = 0.0!
        Me.Caption6.Position.Y = -0.3!
        Me.Caption6.Text = "FUEL"
        '
        'AngularScale6
        '
        Me.AngularScale6.Annulars.Add(Me.Annular11)
        Me.AngularScale6.Annulars.Add(Me.Annular12)
        Me.AngularScale6.Annulars.Add(Me.Annular11)
        Me.AngularScale6.Annulars.Add(Me.Annular12)
        Me.AngularScale6.MaxValue = 4.0R
        Me.AngularScale6.Needles.Add(Me.Needle6)
        Me.AngularScale6.Needles.Add(Me.Needle6)
        Me.AngularScale6.Position.X = 0.0!
        Me.AngularScale6.Position.Y = -0.9!
        Me.AngularScale6.StartAngle = 290.0!
        Me.AngularScale6.StopAngle = 70.0!
        Me.AngularScale6.Ticks.Add(Me.AngularTick11)
        Me.AngularScale6.Ticks.Add(Me.AngularTick12)
        Me.AngularScale6.Ticks.Add(Me.AngularTick11)
        Me.AngularScale6.Ticks.Add(Me.AngularTick12)
        '
        'Annular11
        '
        Me.Annular11.BackColor = System.Drawing.Color.Red
        Me.Annular11.BorderColor = System.Drawing.Color.Red
        Me.Annular11.InnerRadius = 1.6!
        Me.Annular11.OuterRadius = 1.8!
        Me.Annular11.StopValue = 1.0R
        '
        'Annular12
        '
        Me.Annular12.BackColor = System.Drawing.Color.LimeGreen
        Me.Annular12.InnerRadius = 1.7!
        Me.Annular12.OuterRadius = 1.8!
        Me.Annular12.StartValue = 1.0R
        Me.Annular12.StopValue = 4.0R
        '
        'Needle6
        '
        Me.Needle6.LargeStep = 1.0R
        Me.Needle6.SnapIncrement = 1.0R
        Me.Needle6.Style = GMS.Instruments.Common.NeedleStyle.Style1
        Me.Needle6.Width = 0.15!
        Me.Needle6.Length = 1.5!
        '
        'AngularTick11
        '
        Me.AngularTick11.AutoCount = 4
        Me.AngularTick11.AutoTick = True
        Me.AngularTick11.Delta = 1.0!
        Me.AngularTick11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AngularTick11.LabelAlign = GMS.Instruments.Common.LabelAlignment.Center
        Me.AngularTick11.LabelColor = System.Drawing.Color.Black
        Me.AngularTick11.LabelType = GMS.Instruments.Common.LabelType.Text
        Me.AngularTick11.TextLabel = "E,1/4,1/2,3/4,F"
        Me.AngularTick11.InnerRadius = 1.6!
        Me.AngularTick11.OuterRadius = 1.8!
        Me.AngularTick11.Width = 0.17!
        Me.AngularTick11.StopValue = 4.0R
        Me.AngularTick11.LabelRadius = 1.4!
        '
        'AngularTick12
        '
        Me.AngularTick12.AutoCount = 8
        Me.AngularTick12.Delta = 0.3333333!
        Me.AngularTick12.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.AngularTick12.LabelColor = System.Drawing.Color.Black
        Me.AngularTick12.LabelVisible = False
        Me.AngularTick12.InnerRadius = 1.7!
        Me.AngularTick12.OuterRadius = 1.8!
        Me.AngularTick12.Width = 0.1!
        Me.AngularTick12.StopValue = 4.0R
        Me.AngularTick12.LabelRadius = 1.0!
        '
        'Fuel6
        '
        Me.Fuel6.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Fuel6.Captions.Add(Me.Caption7)
        Me.Fuel6.Captions.Add(Me.Caption7)
        Me.Fuel6.Images = Me.GMSImageCollection
        Me.Fuel6.Location = New System.Drawing.Point(388, 559)
        Me.Fuel6.Name = "Fuel6"
        Me.Fuel6.Scales.Add(Me.AngularScale7)
        Me.Fuel6.Scales.Add(Me.AngularScale7)
        Me.Fuel6.Size = New System.Drawing.Size(111, 61)
        Me.Fuel6.TabIndex = 171
        '
        'Caption7
        '
        Me.Caption7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption7.MultilineSpacing = 0.0!
        Me.Caption7.Position.X = 0.0!
        Me.Caption7.Position.Y = -0.3!
        Me.Caption7.Text = "FUEL"
        '
        'AngularScale7
        '
        Me.AngularScale7.Annulars.Add(Me.Annular13)
        Me.AngularScale7.Annulars.Add(Me.Annular14)
        Me.AngularScale7.Annulars.Add(Me.Annular13)
        Me.AngularScale7.Annulars.Add(Me.Annular14)
        Me.AngularScale7.MaxValue = 4.0R
        Me.AngularScale7.Needles.Add(Me.Needle7)
        Me.AngularScale7.Needles.Add(Me.Needle7)
        Me.AngularScale7.Position.X = 0.0!
        Me.AngularScale7.Position.Y = -0.9!
        Me.AngularScale7.StartAngle = 290.0!
        Me.AngularScale7.StopAngle = 70.0!
        Me.AngularScale7.Ticks.Add(Me.AngularTick13)
        Me.AngularScale7.Ticks.Add(Me.AngularTick14)
        Me.AngularScale7.Ticks.Add(Me.AngularTick13)
        Me.AngularScale7.Ticks.Add(Me.AngularTick14)
        '
        'Annular13
        '
        Me.Annular13.BackColor = System.Drawing.Color.Red
        Me.Annular13.BorderColor = System.Drawing.Color.Red
        Me.Annular13.InnerRadius = 1.6!
        Me.Annular13.OuterRadius = 1.8!
        Me.Annular13.StopValue = 1.0R
        '
        'Annular14
        '
        Me.Annular14.BackColor = System.Drawing.Color.LimeGreen
        Me.Annular14.InnerRadius = 1.7!
        Me.Annular14.OuterRadius = 1.8!
        Me.Annular14.StartValue = 1.0R
        Me.Annular14.StopValue = 4.0R
        '
        'Needle7
        '
        Me.Needle7.LargeStep = 1.0R
        Me.Needle7.SnapIncrement = 1.0R
        Me.Needle7.Style = GMS.Instruments.Common.NeedleStyle.Style1
        Me.Needle7.Width = 0.15!
        Me.Needle7.Length = 1.5!
        '
        'AngularTick13
        '
        Me.AngularTick13.AutoCount = 4
        Me.AngularTick13.AutoTick = True
        Me.AngularTick13.Delta = 1.0!
        Me.AngularTick13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AngularTick13.LabelAlign = GMS.Instruments.Common.LabelAlignment.Center
        Me.AngularTick13.LabelColor = System.Drawing.Color.Black
        Me.AngularTick13.LabelType = GMS.Instruments.Common.LabelType.Text
        Me.AngularTick13.TextLabel = "E,1/4,1/2,3/4,F"
        Me.AngularTick13.InnerRadius = 1.6!
        Me.AngularTick13.OuterRadius = 1.8!
        Me.AngularTick13.Width = 0.17!
        Me.AngularTick13.StopValue = 4.0R
        Me.AngularTick13.LabelRadius = 1.4!
        '
        'AngularTick14
        '
        Me.AngularTick14.AutoCount = 8
        Me.AngularTick14.Delta = 0.3333333!
        Me.AngularTick14.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.AngularTick14.LabelColor = System.Drawing.Color.Black
        Me.AngularTick14.LabelVisible = False
        Me.AngularTick14.InnerRadius = 1.7!
        Me.AngularTick14.OuterRadius = 1.8!
        Me.AngularTick14.Width = 0.1!
        Me.AngularTick14.StopValue = 4.0R
        Me.AngularTick14.LabelRadius = 1.0!
        '
        'Pitlane1
        '
        Me.Pitlane1.Images = Me.GMSImageCollection
        Me.Pitlane1.Location = New System.Drawing.Point(506, 63)
        Me.Pitlane1.Name = "Pitlane1"
        Me.Pitlane1.Size = New System.Drawing.Size(20, 20)
        Me.Pitlane1.TabIndex = 197
        Me.Pitlane1.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.LimeGreen, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Rectangular)
        Me.Pitlane1.LEDs.UpdateItem(0, "Style1")
        '
        'Pitlane2
        '
        Me.Pitlane2.Images = Me.GMSImageCollection
        Me.Pitlane2.Location = New System.Drawing.Point(505, 168)
        Me.Pitlane2.Name = "Pitlane2"
        Me.Pitlane2.Size = New System.Drawing.Size(20, 20)
        Me.Pitlane2.TabIndex = 198
        Me.Pitlane2.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.LimeGreen, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Rectangular)
        Me.Pitlane2.LEDs.UpdateItem(0, "Style1")
        '
        'Pitlane3
        '
        Me.Pitlane3.Images = Me.GMSImageCollection
        Me.Pitlane3.Location = New System.Drawing.Point(505, 266)
        Me.Pitlane3.Name = "Pitlane3"
        Me.Pitlane3.Size = New System.Drawing.Size(20, 20)
        Me.Pitlane3.TabIndex = 199
        Me.Pitlane3.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.LimeGreen, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Rectangular)
        Me.Pitlane3.LEDs.UpdateItem(0, "Style1")
        '
        'Pitlane4
        '
        Me.Pitlane4.Images = Me.GMSImageCollection
        Me.Pitlane4.Location = New System.Drawing.Point(505, 351)
        Me.Pitlane4.Name = "Pitlane4"
        Me.Pitlane4.Size = New System.Drawing.Size(20, 20)
        Me.Pitlane4.TabIndex = 200
        Me.Pitlane4.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.LimeGreen, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Rectangular)
        Me.Pitlane4.LEDs.UpdateItem(0, "Style1")
        '
        'Pitlane5
        '
        Me.Pitlane5.Images = Me.GMSImageCollection
        Me.Pitlane5.Location = New System.Drawing.Point(505, 451)
        Me.Pitlane5.Name = "Pitlane5"
        Me.Pitlane5.Size = New System.Drawing.Size(20, 20)
        Me.Pitlane5.TabIndex = 201
        Me.Pitlane5.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.LimeGreen, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Rectangular)
        Me.Pitlane5.LEDs.UpdateItem(0, "Style1")
        '
        'Pitlane6
        '
        Me.Pitlane6.Images = Me.GMSImageCollection
        Me.Pitlane6.Location = New System.Drawing.Point(505, 555)
        Me.Pitlane6.Name = "Pitlane6"
        Me.Pitlane6.Size = New System.Drawing.Size(20, 20)
        Me.Pitlane6.TabIndex = 202
        Me.Pitlane6.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.LimeGreen, System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Rectangular)
        Me.Pitlane6.LEDs.UpdateItem(0, "Style1")
        '
        'SpeedUp1
        '
        Me.SpeedUp1.BackgroundImage = My.Resources.Resources.SpeedUp
        Me.SpeedUp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SpeedUp1.FlatAppearance.BorderSize = 0
        Me.SpeedUp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpeedUp1.Location = New System.Drawing.Point(505, 89)
        Me.SpeedUp1.Name = "SpeedUp1"
        Me.SpeedUp1.Size = New System.Drawing.Size(22, 27)
        Me.SpeedUp1.TabIndex = 228
        Me.SpeedUp1.UseVisualStyleBackColor = True
        '
        'LedCountdownClock
        '
        Me.LedCountdownClock.BackColor = System.Drawing.Color.Silver
        Me.LedCountdownClock.BackGroundImage = CType(resources.GetObject("LedCountdownClock.BackGroundImage"), System.Drawing.Image)
        Me.LedCountdownClock.BorderType = GMS.Instruments.Common.BevelTypeEnum.[Nothing]
        Me.LedCountdownClock.Digits = 4
        Me.LedCountdownClock.Location = New System.Drawing.Point(853, 23)
        Me.LedCountdownClock.Margin = New System.Windows.Forms.Padding(0)
        Me.LedCountdownClock.Name = "LedCountdownClock"
        Me.LedCountdownClock.OffColor = System.Drawing.Color.Silver
        Me.LedCountdownClock.OnColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LedCountdownClock.SegmentSeparation = 0
        Me.LedCountdownClock.SegmentWidth = 3
        Me.LedCountdownClock.Size = New System.Drawing.Size(90, 30)
        Me.LedCountdownClock.Spacing = 5
        '
        'Picture1
        '
        Me.Picture1.Location = New System.Drawing.Point(50, 63)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(139, 75)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1.TabIndex = 42
        Me.Picture1.TabStop = False
        '
        'Picture2
        '
        Me.Picture2.Location = New System.Drawing.Point(50, 163)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.Size = New System.Drawing.Size(139, 75)
        Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture2.TabIndex = 41
        Me.Picture2.TabStop = False
        '
        'Picture3
        '
        Me.Picture3.Location = New System.Drawing.Point(50, 259)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.Size = New System.Drawing.Size(139, 75)
        Me.Picture3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture3.TabIndex = 40
        Me.Picture3.TabStop = False
        '
        'Picture4
        '
        Me.Picture4.Location = New System.Drawing.Point(50, 348)
        Me.Picture4.Name = "Picture4"
        Me.Picture4.Size = New System.Drawing.Size(139, 75)
        Me.Picture4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture4.TabIndex = 39
        Me.Picture4.TabStop = False
        '
        'Picture5
        '
        Me.Picture5.Location = New System.Drawing.Point(50, 454)
        Me.Picture5.Name = "Picture5"
        Me.Picture5.Size = New System.Drawing.Size(139, 75)
        Me.Picture5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture5.TabIndex = 38
        Me.Picture5.TabStop = False
        '
        'Picture6
        '
        Me.Picture6.Location = New System.Drawing.Point(50, 559)
        Me.Picture6.Name = "Picture6"
        Me.Picture6.Size = New System.Drawing.Size(139, 75)
        Me.Picture6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture6.TabIndex = 14
        Me.Picture6.TabStop = False
        '
        'SpeedDown1
        '
        Me.SpeedDown1.BackgroundImage = My.Resources.Resources.SpeedDown
        Me.SpeedDown1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SpeedDown1.FlatAppearance.BorderSize = 0
        Me.SpeedDown1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpeedDown1.Location = New System.Drawing.Point(533, 89)
        Me.SpeedDown1.Name = "SpeedDown1"
        Me.SpeedDown1.Size = New System.Drawing.Size(21, 27)
        Me.SpeedDown1.TabIndex = 230
        Me.SpeedDown1.UseVisualStyleBackColor = True
        '
        'SpeedDown2
        '
        Me.SpeedDown2.BackgroundImage = My.Resources.Resources.SpeedDown
        Me.SpeedDown2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SpeedDown2.FlatAppearance.BorderSize = 0
        Me.SpeedDown2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpeedDown2.Location = New System.Drawing.Point(532, 194)
        Me.SpeedDown2.Name = "SpeedDown2"
        Me.SpeedDown2.Size = New System.Drawing.Size(21, 27)
        Me.SpeedDown2.TabIndex = 257
        Me.SpeedDown2.UseVisualStyleBackColor = True
        '
        'SpeedUp2
        '
        Me.SpeedUp2.BackgroundImage = My.Resources.Resources.SpeedUp
        Me.SpeedUp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SpeedUp2.FlatAppearance.BorderSize = 0
        Me.SpeedUp2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpeedUp2.Location = New System.Drawing.Point(504, 194)
        Me.SpeedUp2.Name = "SpeedUp2"
        Me.SpeedUp2.Size = New System.Drawing.Size(22, 27)
        Me.SpeedUp2.TabIndex = 256
        Me.SpeedUp2.UseVisualStyleBackColor = True
        '
        'SpeedDown3
        '
        Me.SpeedDown3.BackgroundImage = My.Resources.Resources.SpeedDown
        Me.SpeedDown3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SpeedDown3.FlatAppearance.BorderSize = 0
        Me.SpeedDown3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpeedDown3.Location = New System.Drawing.Point(534, 292)
        Me.SpeedDown3.Name = "SpeedDown3"
        Me.SpeedDown3.Size = New System.Drawing.Size(21, 27)
        Me.SpeedDown3.TabIndex = 259
        Me.SpeedDown3.UseVisualStyleBackColor = True
        '
        'SpeedUp3
        '
        Me.SpeedUp3.BackgroundImage = My.Resources.Resources.SpeedUp
        Me.SpeedUp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SpeedUp3.FlatAppearance.BorderSize = 0
        Me.SpeedUp3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpeedUp3.Location = New System.Drawing.Point(506, 292)
        Me.SpeedUp3.Name = "SpeedUp3"
        Me.SpeedUp3.Size = New System.Drawing.Size(22, 27)
        Me.SpeedUp3.TabIndex = 258
        Me.SpeedUp3.UseVisualStyleBackColor = True
        '
        'SpeedDown4
        '
        Me.SpeedDown4.BackgroundImage = My.Resources.Resources.SpeedDown
        Me.SpeedDown4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SpeedDown4.FlatAppearance.BorderSize = 0
        Me.SpeedDown4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpeedDown4.Location = New System.Drawing.Point(532, 377)
        Me.SpeedDown4.Name = "SpeedDown4"
        Me.SpeedDown4.Size = New System.Drawing.Size(21, 27)
        Me.SpeedDown4.TabIndex = 261
        Me.SpeedDown4.UseVisualStyleBackColor = True
        '
        'SpeedUp4
        '
        Me.SpeedUp4.BackgroundImage = My.Resources.Resources.SpeedUp
        Me.SpeedUp4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SpeedUp4.FlatAppearance.BorderSize = 0
        Me.SpeedUp4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpeedUp4.Location = New System.Drawing.Point(504, 377)
        Me.SpeedUp4.Name = "SpeedUp4"
        Me.SpeedUp4.Size = New System.Drawing.Size(22, 27)
        Me.SpeedUp4.TabIndex = 260
        Me.SpeedUp4.UseVisualStyleBackColor = True
        '
        'SpeedDown5
        '
        Me.SpeedDown5.BackgroundImage = My.Resources.Resources.SpeedDown
        Me.SpeedDown5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SpeedDown5.FlatAppearance.BorderSize = 0
        Me.SpeedDown5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpeedDown5.Location = New System.Drawing.Point(533, 477)
        Me.SpeedDown5.Name = "SpeedDown5"
        Me.SpeedDown5.Size = New System.Drawing.Size(21, 27)
        Me.SpeedDown5.TabIndex = 263
        Me.SpeedDown5.UseVisualStyleBackColor = True
        '
        'SpeedUp5
        '
        Me.SpeedUp5.BackgroundImage = My.Resources.Resources.SpeedUp
        Me.SpeedUp5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SpeedUp5.FlatAppearance.BorderSize = 0
        Me.SpeedUp5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpeedUp5.Location = New System.Drawing.Point(505, 477)
        Me.SpeedUp5.Name = "SpeedUp5"
        Me.SpeedUp5.Size = New System.Drawing.Size(22, 27)
        Me.SpeedUp5.TabIndex = 262
        Me.SpeedUp5.UseVisualStyleBackColor = True
        '
        'SpeedDown6
        '
        Me.SpeedDown6.BackgroundImage = My.Resources.Resources.SpeedDown
        Me.SpeedDown6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SpeedDown6.FlatAppearance.BorderSize = 0
        Me.SpeedDown6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpeedDown6.Location = New System.Drawing.Point(531, 581)
        Me.SpeedDown6.Name = "SpeedDown6"
        Me.SpeedDown6.Size = New System.Drawing.Size(21, 27)
        Me.SpeedDown6.TabIndex = 265
        Me.SpeedDown6.UseVisualStyleBackColor = True
        '
        'SpeedUp6
        '
        Me.SpeedUp6.BackgroundImage = My.Resources.Resources.SpeedUp
        Me.SpeedUp6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SpeedUp6.FlatAppearance.BorderSize = 0
        Me.SpeedUp6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpeedUp6.Location = New System.Drawing.Point(503, 581)
        Me.SpeedUp6.Name = "SpeedUp6"
        Me.SpeedUp6.Size = New System.Drawing.Size(22, 27)
        Me.SpeedUp6.TabIndex = 264
        Me.SpeedUp6.UseVisualStyleBackColor = True
        '
        'Variance1
        '
        Me.Variance1.BackColor = System.Drawing.Color.White
        Me.Variance1.BackPicture = Nothing
        Me.Variance1.Digits = 2
        Me.Variance1.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.Variance1.Location = New System.Drawing.Point(501, 122)
        Me.Variance1.Name = "Variance1"
        Me.Variance1.OffColor = System.Drawing.Color.WhiteSmoke
        Me.Variance1.SegmentWidth = 1
        Me.Variance1.Size = New System.Drawing.Size(40, 26)
        Me.Variance1.Spacing = 5
        Me.Variance1.Text = "0:000"
        '
        'Variance2
        '
        Me.Variance2.BackColor = System.Drawing.Color.White
        Me.Variance2.BackPicture = Nothing
        Me.Variance2.Digits = 2
        Me.Variance2.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.Variance2.Location = New System.Drawing.Point(506, 219)
        Me.Variance2.Name = "Variance2"
        Me.Variance2.OffColor = System.Drawing.Color.WhiteSmoke
        Me.Variance2.SegmentWidth = 1
        Me.Variance2.Size = New System.Drawing.Size(40, 26)
        Me.Variance2.Spacing = 5
        Me.Variance2.Text = "0:000"
        '
        'Variance3
        '
        Me.Variance3.BackColor = System.Drawing.Color.White
        Me.Variance3.BackPicture = Nothing
        Me.Variance3.Digits = 2
        Me.Variance3.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.Variance3.Location = New System.Drawing.Point(506, 313)
        Me.Variance3.Name = "Variance3"
        Me.Variance3.OffColor = System.Drawing.Color.WhiteSmoke
        Me.Variance3.SegmentWidth = 1
        Me.Variance3.Size = New System.Drawing.Size(40, 26)
        Me.Variance3.Spacing = 5
        Me.Variance3.Text = "0:000"
        '
        'Variance4
        '
        Me.Variance4.BackColor = System.Drawing.Color.White
        Me.Variance4.BackPicture = Nothing
        Me.Variance4.Digits = 2
        Me.Variance4.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.Variance4.Location = New System.Drawing.Point(505, 402)
        Me.Variance4.Name = "Variance4"
        Me.Variance4.OffColor = System.Drawing.Color.WhiteSmoke
        Me.Variance4.SegmentWidth = 1
        Me.Variance4.Size = New System.Drawing.Size(40, 26)
        Me.Variance4.Spacing = 5
        Me.Variance4.Text = "0:000"
        '
        'Variance5
        '
        Me.Variance5.BackColor = System.Drawing.Color.White
        Me.Variance5.BackPicture = Nothing
        Me.Variance5.Digits = 2
        Me.Variance5.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.Variance5.Location = New System.Drawing.Point(501, 505)
        Me.Variance5.Name = "Variance5"
        Me.Variance5.OffColor = System.Drawing.Color.WhiteSmoke
        Me.Variance5.SegmentWidth = 1
        Me.Variance5.Size = New System.Drawing.Size(40, 26)
        Me.Variance5.Spacing = 5
        Me.Variance5.Text = "0:000"
        '
        'Variance6
        '
        Me.Variance6.BackColor = System.Drawing.Color.White
        Me.Variance6.BackPicture = Nothing
        Me.Variance6.Digits = 2
        Me.Variance6.DisplayMode = GMS.Instruments.Common.NumericLedDisplayMode.Time
        Me.Variance6.Location = New System.Drawing.Point(505, 608)
        Me.Variance6.Name = "Variance6"
        Me.Variance6.OffColor = System.Drawing.Color.WhiteSmoke
        Me.Variance6.SegmentWidth = 1
        Me.Variance6.Size = New System.Drawing.Size(40, 26)
        Me.Variance6.Spacing = 5
        Me.Variance6.Text = "0:000"
        '
        'Penalty1
        '
        Me.Penalty1.Images = Me.GMSImageCollection
        Me.Penalty1.Location = New System.Drawing.Point(527, 53)
        Me.Penalty1.Name = "Penalty1"
        Me.Penalty1.NumLeds = CType(2, Short)
        Me.Penalty1.Orientation = GMS.Instruments.Common.DisplayOrientation.Vertical
        Me.Penalty1.Size = New System.Drawing.Size(14, 30)
        Me.Penalty1.TabIndex = 291
        Me.Penalty1.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Rectangular)
        Me.Penalty1.LEDs.UpdateItem(0, "Style1")
        Me.Penalty1.LEDs.UpdateItem(1, "Style1")
        '
        'Penalty2
        '
        Me.Penalty2.Images = Me.GMSImageCollection
        Me.Penalty2.Location = New System.Drawing.Point(527, 154)
        Me.Penalty2.Name = "Penalty2"
        Me.Penalty2.NumLeds = CType(2, Short)
        Me.Penalty2.Orientation = GMS.Instruments.Common.DisplayOrientation.Vertical
        Me.Penalty2.Size = New System.Drawing.Size(15, 34)
        Me.Penalty2.TabIndex = 292
        Me.Penalty2.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Rectangular)
        Me.Penalty2.LEDs.UpdateItem(0, "Style1")
        Me.Penalty2.LEDs.UpdateItem(1, "Style1")
        '
        'Penalty3
        '
        Me.Penalty3.Images = Me.GMSImageCollection
        Me.Penalty3.Location = New System.Drawing.Point(526, 251)
        Me.Penalty3.Name = "Penalty3"
        Me.Penalty3.NumLeds = CType(2, Short)
        Me.Penalty3.Orientation = GMS.Instruments.Common.DisplayOrientation.Vertical
        Me.Penalty3.Size = New System.Drawing.Size(16, 35)
        Me.Penalty3.TabIndex = 293
        Me.Penalty3.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Rectangular)
        Me.Penalty3.LEDs.UpdateItem(0, "Style1")
        Me.Penalty3.LEDs.UpdateItem(1, "Style1")
        '
        'Penalty4
        '
        Me.Penalty4.Images = Me.GMSImageCollection
        Me.Penalty4.Location = New System.Drawing.Point(526, 335)
        Me.Penalty4.Name = "Penalty4"
        Me.Penalty4.NumLeds = CType(2, Short)
        Me.Penalty4.Orientation = GMS.Instruments.Common.DisplayOrientation.Vertical
        Me.Penalty4.Size = New System.Drawing.Size(16, 36)
        Me.Penalty4.TabIndex = 294
        Me.Penalty4.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Rectangular)
        Me.Penalty4.LEDs.UpdateItem(0, "Style1")
        Me.Penalty4.LEDs.UpdateItem(1, "Style1")
        '
        'Penalty5
        '
        Me.Penalty5.Images = Me.GMSImageCollection
        Me.Penalty5.Location = New System.Drawing.Point(526, 434)
        Me.Penalty5.Name = "Penalty5"
        Me.Penalty5.NumLeds = CType(2, Short)
        Me.Penalty5.Orientation = GMS.Instruments.Common.DisplayOrientation.Vertical
        Me.Penalty5.Size = New System.Drawing.Size(19, 37)
        Me.Penalty5.TabIndex = 295
        Me.Penalty5.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Rectangular)
        Me.Penalty5.LEDs.UpdateItem(0, "Style1")
        Me.Penalty5.LEDs.UpdateItem(1, "Style1")
        '
        'Penalty6
        '
        Me.Penalty6.Images = Me.GMSImageCollection
        Me.Penalty6.Location = New System.Drawing.Point(526, 537)
        Me.Penalty6.Name = "Penalty6"
        Me.Penalty6.NumLeds = CType(2, Short)
        Me.Penalty6.Orientation = GMS.Instruments.Common.DisplayOrientation.Vertical
        Me.Penalty6.Size = New System.Drawing.Size(19, 38)
        Me.Penalty6.TabIndex = 296
        Me.Penalty6.Styles.Create("Style1", "[none]", "[none]", System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(16, Byte), Integer), CType(CType(0, Byte), Integer)), GMS.Instruments.Common.LEDShapeStyle.Rectangular)
        Me.Penalty6.LEDs.UpdateItem(0, "Style1")
        Me.Penalty6.LEDs.UpdateItem(1, "Style1")
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(952, 653)
        Me.Controls.Add(Me.Penalty6)
        Me.Controls.Add(Me.Penalty5)
        Me.Controls.Add(Me.Penalty4)
        Me.Controls.Add(Me.Penalty3)
        Me.Controls.Add(Me.Penalty2)
        Me.Controls.Add(Me.Penalty1)
        Me.Controls.Add(Me.Variance6)
        Me.Controls.Add(Me.Variance5)
        Me.Controls.Add(Me.Variance4)
        Me.Controls.Add(Me.Variance3)
        Me.Controls.Add(Me.Variance2)
        Me.Controls.Add(Me.Variance1)
        Me.Controls.Add(Me.SpeedDown6)
        Me.Controls.Add(Me.SpeedUp6)
        Me.Controls.Add(Me.SpeedDown5)
        Me.Controls.Add(Me.SpeedUp5)
        Me.Controls.Add(Me.SpeedDown4)
        Me.Controls.Add(Me.SpeedUp4)
        Me.Controls.Add(Me.SpeedDown3)
        Me.Controls.Add(Me.SpeedUp3)
        Me.Controls.Add(Me.SpeedDown2)
        Me.Controls.Add(Me.SpeedUp2)
        Me.Controls.Add(Me.SpeedDown1)
        Me.Controls.Add(Me.SpeedUp1)
        Me.Controls.Add(Me.Pitlane6)
        Me.Controls.Add(Me.Pitlane5)
        Me.Controls.Add(Me.Pitlane4)
        Me.Controls.Add(Me.Pitlane3)
        Me.Controls.Add(Me.Pitlane2)
        Me.Controls.Add(Me.Pitlane1)
        Me.Controls.Add(Me.Fuel6)
        Me.Controls.Add(Me.Fuel5)
        Me.Controls.Add(Me.Fuel4)
        Me.Controls.Add(Me.Fuel3)
        Me.Controls.Add(Me.Fuel2)
        Me.Controls.Add(Me.Fuel1)
        Me.Controls.Add(Me.BestTime6)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.BestTime5)
        Me.Controls.Add(Me.LapTimeLabel)
        Me.Controls.Add(Me.LapTime6)
        Me.Controls.Add(Me.LedCountdownClock)
        Me.Controls.Add(Me.BestTime4)
        Me.Controls.Add(Me.FuelLabel)
        Me.Controls.Add(Me.Driver1)
        Me.Controls.Add(Me.Lap6)
        Me.Controls.Add(Me.LapTime5)
        Me.Controls.Add(Me.DiffTimeLabel)
        Me.Controls.Add(Me.BestTime3)
        Me.Controls.Add(Me.Lap5)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.LapLabel)
        Me.Controls.Add(Me.LapTime4)
        Me.Controls.Add(Me.Lap4)
        Me.Controls.Add(Me.BestTime2)
        Me.Controls.Add(Me.Lap3)
        Me.Controls.Add(Me.Driver2)
        Me.Controls.Add(Me.DiffTime2)
        Me.Controls.Add(Me.LapTime3)
        Me.Controls.Add(Me.Lap2)
        Me.Controls.Add(Me.BestTime1)
        Me.Controls.Add(Me.Lap1)
        Me.Controls.Add(Me.DiffTime6)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.DiffTime5)
        Me.Controls.Add(Me.LapTime2)
        Me.Controls.Add(Me.DiffTime4)
        Me.Controls.Add(Me.Driver3)
        Me.Controls.Add(Me.DiffTime3)
        Me.Controls.Add(Me.Picture3)
        Me.Controls.Add(Me.DiffTime1)
        Me.Controls.Add(Me.LapTime1)
        Me.Controls.Add(Me.Driver4)
        Me.Controls.Add(Me.Picture4)
        Me.Controls.Add(Me.Driver5)
        Me.Controls.Add(Me.Picture5)
        Me.Controls.Add(Me.Driver6)
        Me.Controls.Add(Me.Picture6)
        Me.Controls.Add(Me.CarLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MainForm"
        Me.Text = "Scalextric Sport Digital Console"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        CType(Me.Fuel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fuel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fuel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fuel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fuel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fuel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pitlane1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pitlane2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pitlane3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pitlane4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pitlane5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pitlane6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Penalty1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Penalty2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Penalty3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Penalty4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Penalty5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Penalty6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
