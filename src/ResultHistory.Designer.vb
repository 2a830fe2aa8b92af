<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResultHistory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ResultHistory))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ResultTree = New System.Windows.Forms.TreeView
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Graph1 = New ZedGraph.ZedGraphControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Graph2 = New ZedGraph.ZedGraphControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Graph3 = New ZedGraph.ZedGraphControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Graph4 = New ZedGraph.ZedGraphControl
        Me.ResultGrid = New System.Windows.Forms.DataGridView
        Me.ShowRow = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Result = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Track = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ResultDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Laps = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Position = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Driver = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Car = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CloseBtn = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PointLabels = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TrackList = New System.Windows.Forms.ComboBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TrackSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ResultSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ResultHistoryMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRaceMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.TrackSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ResultHistoryMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ResultTree)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(894, 511)
        Me.SplitContainer1.SplitterDistance = 200
        Me.SplitContainer1.TabIndex = 0
        '
        'ResultTree
        '
        Me.ResultTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultTree.Location = New System.Drawing.Point(0, 0)
        Me.ResultTree.Name = "ResultTree"
        Me.ResultTree.Size = New System.Drawing.Size(200, 511)
        Me.ResultTree.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TabControl1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ResultGrid)
        Me.SplitContainer2.Size = New System.Drawing.Size(690, 511)
        Me.SplitContainer2.SplitterDistance = 384
        Me.SplitContainer2.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(690, 384)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Graph1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(682, 358)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Lap Times"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Graph1
        '
        Me.Graph1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Graph1.Location = New System.Drawing.Point(3, 3)
        Me.Graph1.Name = "Graph1"
        Me.Graph1.ScrollGrace = 0
        Me.Graph1.ScrollMaxX = 0
        Me.Graph1.ScrollMaxY = 0
        Me.Graph1.ScrollMaxY2 = 0
        Me.Graph1.ScrollMinX = 0
        Me.Graph1.ScrollMinY = 0
        Me.Graph1.ScrollMinY2 = 0
        Me.Graph1.Size = New System.Drawing.Size(676, 352)
        Me.Graph1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Graph2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(682, 358)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Max/Ave/Min Lap Times"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Graph2
        '
        Me.Graph2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Graph2.Location = New System.Drawing.Point(3, 3)
        Me.Graph2.Name = "Graph2"
        Me.Graph2.ScrollGrace = 0
        Me.Graph2.ScrollMaxX = 0
        Me.Graph2.ScrollMaxY = 0
        Me.Graph2.ScrollMaxY2 = 0
        Me.Graph2.ScrollMinX = 0
        Me.Graph2.ScrollMinY = 0
        Me.Graph2.ScrollMinY2 = 0
        Me.Graph2.Size = New System.Drawing.Size(676, 352)
        Me.Graph2.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Graph3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(682, 358)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Race Duration"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Graph3
        '
        Me.Graph3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Graph3.Location = New System.Drawing.Point(3, 3)
        Me.Graph3.Name = "Graph3"
        Me.Graph3.ScrollGrace = 0
        Me.Graph3.ScrollMaxX = 0
        Me.Graph3.ScrollMaxY = 0
        Me.Graph3.ScrollMaxY2 = 0
        Me.Graph3.ScrollMinX = 0
        Me.Graph3.ScrollMinY = 0
        Me.Graph3.ScrollMinY2 = 0
        Me.Graph3.Size = New System.Drawing.Size(676, 352)
        Me.Graph3.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Graph4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(682, 358)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Fuel Usage"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Graph4
        '
        Me.Graph4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Graph4.Location = New System.Drawing.Point(3, 3)
        Me.Graph4.Name = "Graph4"
        Me.Graph4.ScrollGrace = 0
        Me.Graph4.ScrollMaxX = 0
        Me.Graph4.ScrollMaxY = 0
        Me.Graph4.ScrollMaxY2 = 0
        Me.Graph4.ScrollMinX = 0
        Me.Graph4.ScrollMinY = 0
        Me.Graph4.ScrollMinY2 = 0
        Me.Graph4.Size = New System.Drawing.Size(676, 352)
        Me.Graph4.TabIndex = 0
        '
        'ResultGrid
        '
        Me.ResultGrid.AllowUserToAddRows = False
        Me.ResultGrid.AllowUserToDeleteRows = False
        Me.ResultGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ResultGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ShowRow, Me.Result, Me.Track, Me.ResultDate, Me.Laps, Me.Position, Me.Driver, Me.Car})
        Me.ResultGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultGrid.Location = New System.Drawing.Point(0, 0)
        Me.ResultGrid.MultiSelect = False
        Me.ResultGrid.Name = "ResultGrid"
        Me.ResultGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ResultGrid.Size = New System.Drawing.Size(690, 123)
        Me.ResultGrid.TabIndex = 0
        '
        'ShowRow
        '
        Me.ShowRow.HeaderText = "Show"
        Me.ShowRow.Name = "ShowRow"
        '
        'Result
        '
        Me.Result.HeaderText = "Result"
        Me.Result.Name = "Result"
        '
        'Track
        '
        Me.Track.HeaderText = "Track"
        Me.Track.Name = "Track"
        '
        'ResultDate
        '
        Me.ResultDate.HeaderText = "Date"
        Me.ResultDate.Name = "ResultDate"
        '
        'Laps
        '
        Me.Laps.HeaderText = "Laps"
        Me.Laps.Name = "Laps"
        '
        'Position
        '
        Me.Position.HeaderText = "Position"
        Me.Position.Name = "Position"
        '
        'Driver
        '
        Me.Driver.HeaderText = "Driver"
        Me.Driver.Name = "Driver"
        '
        'Car
        '
        Me.Car.HeaderText = "Car"
        Me.Car.Name = "Car"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CloseBtn)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 552)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(894, 62)
        Me.Panel1.TabIndex = 1
        '
        'CloseBtn
        '
        Me.CloseBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseBtn.Location = New System.Drawing.Point(796, 16)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(86, 34)
        Me.CloseBtn.TabIndex = 0
        Me.CloseBtn.Text = "Close"
        Me.CloseBtn.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PointLabels)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.TrackList)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(894, 41)
        Me.Panel2.TabIndex = 2
        '
        'PointLabels
        '
        Me.PointLabels.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PointLabels.AutoSize = True
        Me.PointLabels.Location = New System.Drawing.Point(798, 8)
        Me.PointLabels.Name = "PointLabels"
        Me.PointLabels.Size = New System.Drawing.Size(84, 17)
        Me.PointLabels.TabIndex = 2
        Me.PointLabels.Text = "Point Labels"
        Me.PointLabels.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Track"
        '
        'TrackList
        '
        Me.TrackList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrackList.FormattingEnabled = True
        Me.TrackList.Location = New System.Drawing.Point(53, 6)
        Me.TrackList.Name = "TrackList"
        Me.TrackList.Size = New System.Drawing.Size(235, 21)
        Me.TrackList.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.SplitContainer1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 41)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(894, 511)
        Me.Panel3.TabIndex = 3
        '
        'ResultHistoryMenu
        '
        Me.ResultHistoryMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteRaceMenuItem})
        Me.ResultHistoryMenu.Name = "ResultHistoryMenu"
        Me.ResultHistoryMenu.Size = New System.Drawing.Size(156, 26)
        '
        'DeleteRaceMenuItem
        '
        Me.DeleteRaceMenuItem.Name = "DeleteRaceMenuItem"
        Me.DeleteRaceMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.DeleteRaceMenuItem.Text = "Delete Race..."
        '
        'ResultHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 614)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ResultHistory"
        Me.Text = "Result History"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.TrackSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResultHistoryMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ResultTree As System.Windows.Forms.TreeView
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ResultGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CloseBtn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TrackList As System.Windows.Forms.ComboBox
    Friend WithEvents TrackSource As System.Windows.Forms.BindingSource
    Friend WithEvents ResultSource As System.Windows.Forms.BindingSource
    Friend WithEvents Graph1 As ZedGraph.ZedGraphControl
    Friend WithEvents ShowRow As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Result As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Track As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ResultDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Laps As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Position As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Driver As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Car As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Graph2 As ZedGraph.ZedGraphControl
    Friend WithEvents PointLabels As System.Windows.Forms.CheckBox
    Friend WithEvents ResultHistoryMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRaceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Graph3 As ZedGraph.ZedGraphControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Graph4 As ZedGraph.ZedGraphControl
End Class
