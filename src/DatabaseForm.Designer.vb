<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatabaseForm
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
        Me.components = New System.ComponentModel.Container()
        Me.Tabs = New System.Windows.Forms.TabControl()
        Me.CarPage = New System.Windows.Forms.TabPage()
        Me.CarGrid = New System.Windows.Forms.DataGridView()
        Me.CarSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ColourButton = New System.Windows.Forms.Button()
        Me.PictureButton = New System.Windows.Forms.Button()
        Me.DriverPage = New System.Windows.Forms.TabPage()
        Me.DriverGrid = New System.Windows.Forms.DataGridView()
        Me.DriverSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TrackPage = New System.Windows.Forms.TabPage()
        Me.TrackGrid = New System.Windows.Forms.DataGridView()
        Me.TrackSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ThrottlePage = New System.Windows.Forms.TabPage()
        Me.ThrottleGrid = New System.Windows.Forms.DataGridView()
        Me.ThrottleSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ThrottleChart = New ZedGraph.ZedGraphControl()
        Me.NewMapButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.OK = New System.Windows.Forms.Button()
        Me.ColourDialog = New System.Windows.Forms.ColorDialog()
        Me.PictureDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Tabs.SuspendLayout()
        Me.CarPage.SuspendLayout()
        CType(Me.CarGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CarSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DriverPage.SuspendLayout()
        CType(Me.DriverGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DriverSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TrackPage.SuspendLayout()
        CType(Me.TrackGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThrottlePage.SuspendLayout()
        CType(Me.ThrottleGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThrottleSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Tabs
        '
        Me.Tabs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tabs.Controls.Add(Me.CarPage)
        Me.Tabs.Controls.Add(Me.DriverPage)
        Me.Tabs.Controls.Add(Me.TrackPage)
        Me.Tabs.Controls.Add(Me.ThrottlePage)
        Me.Tabs.Location = New System.Drawing.Point(12, 12)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(700, 420)
        Me.Tabs.TabIndex = 0
        '
        'CarPage
        '
        Me.CarPage.Controls.Add(Me.CarGrid)
        Me.CarPage.Controls.Add(Me.ColourButton)
        Me.CarPage.Controls.Add(Me.PictureButton)
        Me.CarPage.Location = New System.Drawing.Point(4, 22)
        Me.CarPage.Name = "CarPage"
        Me.CarPage.Padding = New System.Windows.Forms.Padding(3)
        Me.CarPage.Size = New System.Drawing.Size(692, 394)
        Me.CarPage.TabIndex = 0
        Me.CarPage.Text = "Cars"
        Me.CarPage.UseVisualStyleBackColor = True
        '
        'CarGrid
        '
        Me.CarGrid.AllowUserToAddRows = False
        Me.CarGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CarGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.CarGrid.Location = New System.Drawing.Point(6, 6)
        Me.CarGrid.Name = "CarGrid"
        Me.CarGrid.Size = New System.Drawing.Size(680, 347)
        Me.CarGrid.TabIndex = 0
        '
        'ColourButton
        '
        Me.ColourButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ColourButton.Location = New System.Drawing.Point(6, 361)
        Me.ColourButton.Name = "ColourButton"
        Me.ColourButton.Size = New System.Drawing.Size(90, 27)
        Me.ColourButton.TabIndex = 1
        Me.ColourButton.Text = "Colour..."
        Me.ColourButton.UseVisualStyleBackColor = True
        '
        'PictureButton
        '
        Me.PictureButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureButton.Location = New System.Drawing.Point(102, 361)
        Me.PictureButton.Name = "PictureButton"
        Me.PictureButton.Size = New System.Drawing.Size(90, 27)
        Me.PictureButton.TabIndex = 2
        Me.PictureButton.Text = "Picture..."
        Me.PictureButton.UseVisualStyleBackColor = True
        '
        'DriverPage
        '
        Me.DriverPage.Controls.Add(Me.DriverGrid)
        Me.DriverPage.Location = New System.Drawing.Point(4, 22)
        Me.DriverPage.Name = "DriverPage"
        Me.DriverPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DriverPage.Size = New System.Drawing.Size(692, 394)
        Me.DriverPage.TabIndex = 1
        Me.DriverPage.Text = "Drivers"
        Me.DriverPage.UseVisualStyleBackColor = True
        '
        'DriverGrid
        '
        Me.DriverGrid.AllowUserToAddRows = False
        Me.DriverGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DriverGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DriverGrid.Location = New System.Drawing.Point(3, 3)
        Me.DriverGrid.Name = "DriverGrid"
        Me.DriverGrid.Size = New System.Drawing.Size(686, 388)
        Me.DriverGrid.TabIndex = 0
        '
        'TrackPage
        '
        Me.TrackPage.Controls.Add(Me.TrackGrid)
        Me.TrackPage.Location = New System.Drawing.Point(4, 22)
        Me.TrackPage.Name = "TrackPage"
        Me.TrackPage.Padding = New System.Windows.Forms.Padding(3)
        Me.TrackPage.Size = New System.Drawing.Size(692, 394)
        Me.TrackPage.TabIndex = 2
        Me.TrackPage.Text = "Tracks"
        Me.TrackPage.UseVisualStyleBackColor = True
        '
        'TrackGrid
        '
        Me.TrackGrid.AllowUserToAddRows = False
        Me.TrackGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.TrackGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrackGrid.Location = New System.Drawing.Point(3, 3)
        Me.TrackGrid.Name = "TrackGrid"
        Me.TrackGrid.Size = New System.Drawing.Size(686, 388)
        Me.TrackGrid.TabIndex = 0
        '
        'ThrottlePage
        '
        Me.ThrottlePage.Controls.Add(Me.ThrottleGrid)
        Me.ThrottlePage.Controls.Add(Me.ThrottleChart)
        Me.ThrottlePage.Controls.Add(Me.NewMapButton)
        Me.ThrottlePage.Location = New System.Drawing.Point(4, 22)
        Me.ThrottlePage.Name = "ThrottlePage"
        Me.ThrottlePage.Padding = New System.Windows.Forms.Padding(3)
        Me.ThrottlePage.Size = New System.Drawing.Size(692, 394)
        Me.ThrottlePage.TabIndex = 3
        Me.ThrottlePage.Text = "Throttle Maps"
        Me.ThrottlePage.UseVisualStyleBackColor = True
        '
        'ThrottleGrid
        '
        Me.ThrottleGrid.AllowUserToAddRows = False
        Me.ThrottleGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThrottleGrid.Location = New System.Drawing.Point(6, 6)
        Me.ThrottleGrid.Name = "ThrottleGrid"
        Me.ThrottleGrid.Size = New System.Drawing.Size(680, 150)
        Me.ThrottleGrid.TabIndex = 0
        '
        'ThrottleChart
        '
        Me.ThrottleChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThrottleChart.Location = New System.Drawing.Point(6, 162)
        Me.ThrottleChart.Name = "ThrottleChart"
        Me.ThrottleChart.ScrollGrace = 0
        Me.ThrottleChart.ScrollMaxX = 0
        Me.ThrottleChart.ScrollMaxY = 0
        Me.ThrottleChart.ScrollMaxY2 = 0
        Me.ThrottleChart.ScrollMinX = 0
        Me.ThrottleChart.ScrollMinY = 0
        Me.ThrottleChart.ScrollMinY2 = 0
        Me.ThrottleChart.Size = New System.Drawing.Size(680, 193)
        Me.ThrottleChart.TabIndex = 1
        '
        'NewMapButton
        '
        Me.NewMapButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NewMapButton.Location = New System.Drawing.Point(6, 361)
        Me.NewMapButton.Name = "NewMapButton"
        Me.NewMapButton.Size = New System.Drawing.Size(90, 27)
        Me.NewMapButton.TabIndex = 2
        Me.NewMapButton.Text = "New Map..."
        Me.NewMapButton.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddButton.Location = New System.Drawing.Point(478, 441)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(74, 27)
        Me.AddButton.TabIndex = 3
        Me.AddButton.Text = "Add"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeleteButton.Location = New System.Drawing.Point(558, 441)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(74, 27)
        Me.DeleteButton.TabIndex = 4
        Me.DeleteButton.Text = "Delete"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Cancel.Location = New System.Drawing.Point(12, 441)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(74, 27)
        Me.Cancel.TabIndex = 2
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'OK
        '
        Me.OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK.Location = New System.Drawing.Point(638, 441)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(74, 27)
        Me.OK.TabIndex = 1
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'PictureDialog
        '
        Me.PictureDialog.Filter = "Pictures|*.bmp;*.gif;*.jpg;*.jpeg;*.png|All files|*.*"
        '
        'DatabaseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 480)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.Tabs)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DatabaseForm"
        Me.ShowInTaskbar = False
        Me.Text = "Database"
        Me.Tabs.ResumeLayout(False)
        Me.CarPage.ResumeLayout(False)
        CType(Me.CarGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CarSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DriverPage.ResumeLayout(False)
        CType(Me.DriverGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DriverSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TrackPage.ResumeLayout(False)
        CType(Me.TrackGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThrottlePage.ResumeLayout(False)
        CType(Me.ThrottleGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThrottleSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents CarPage As System.Windows.Forms.TabPage
    Friend WithEvents CarGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CarSource As System.Windows.Forms.BindingSource
    Friend WithEvents ColourButton As System.Windows.Forms.Button
    Friend WithEvents PictureButton As System.Windows.Forms.Button
    Friend WithEvents DriverPage As System.Windows.Forms.TabPage
    Friend WithEvents DriverGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DriverSource As System.Windows.Forms.BindingSource
    Friend WithEvents TrackPage As System.Windows.Forms.TabPage
    Friend WithEvents TrackGrid As System.Windows.Forms.DataGridView
    Friend WithEvents TrackSource As System.Windows.Forms.BindingSource
    Friend WithEvents ThrottlePage As System.Windows.Forms.TabPage
    Friend WithEvents ThrottleGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ThrottleSource As System.Windows.Forms.BindingSource
    Friend WithEvents ThrottleChart As ZedGraph.ZedGraphControl
    Friend WithEvents NewMapButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents ColourDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents PictureDialog As System.Windows.Forms.OpenFileDialog
End Class
