<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Results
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Results))
        Me.Chart1 = New SoftwareFX.ChartFX.Lite.Chart
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Chart2 = New SoftwareFX.ChartFX.Lite.Chart
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Chart3 = New SoftwareFX.ChartFX.Lite.Chart
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Chart4 = New SoftwareFX.ChartFX.Lite.Chart
        Me.LabelsCheckBox = New System.Windows.Forms.CheckBox
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.Border = False
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Chart1.Gallery = SoftwareFX.ChartFX.Lite.Gallery.Lines
        Me.Chart1.InsideColor = System.Drawing.Color.Black
        Me.Chart1.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.Chart1.LineWidth = 2
        Me.Chart1.Location = New System.Drawing.Point(0, 0)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.NSeries = 1
        Me.Chart1.PointLabels = True
        Me.Chart1.Size = New System.Drawing.Size(587, 467)
        Me.Chart1.TabIndex = 1
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl.Location = New System.Drawing.Point(12, 12)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(595, 493)
        Me.TabControl.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Chart1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(587, 467)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Lap Times"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Chart2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(587, 467)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Best/Ave/Worst"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Chart2
        '
        Me.Chart2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Chart2.LineWidth = 2
        Me.Chart2.Location = New System.Drawing.Point(0, 0)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.NSeries = 0
        Me.Chart2.NValues = 0
        Me.Chart2.Size = New System.Drawing.Size(587, 467)
        Me.Chart2.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Chart3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(587, 467)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Race Difference"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Chart3
        '
        Me.Chart3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Chart3.Location = New System.Drawing.Point(0, 0)
        Me.Chart3.Name = "Chart3"
        Me.Chart3.NSeries = 0
        Me.Chart3.NValues = 0
        Me.Chart3.Size = New System.Drawing.Size(587, 467)
        Me.Chart3.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Chart4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(587, 467)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Fuel Usage"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Chart4
        '
        Me.Chart4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Chart4.Location = New System.Drawing.Point(0, 0)
        Me.Chart4.Name = "Chart4"
        Me.Chart4.NSeries = 0
        Me.Chart4.NValues = 0
        Me.Chart4.Size = New System.Drawing.Size(587, 467)
        Me.Chart4.TabIndex = 0
        '
        'LabelsCheckBox
        '
        Me.LabelsCheckBox.AutoSize = True
        Me.LabelsCheckBox.Location = New System.Drawing.Point(481, 11)
        Me.LabelsCheckBox.Name = "LabelsCheckBox"
        Me.LabelsCheckBox.Size = New System.Drawing.Size(84, 17)
        Me.LabelsCheckBox.TabIndex = 3
        Me.LabelsCheckBox.Text = "Point Labels"
        Me.LabelsCheckBox.UseVisualStyleBackColor = True
        '
        'Results
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(619, 546)
        Me.Controls.Add(Me.LabelsCheckBox)
        Me.Controls.Add(Me.TabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Results"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Results"
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Chart1 As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Chart2 As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Chart3 As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Chart4 As SoftwareFX.ChartFX.Lite.Chart
    Friend WithEvents LabelsCheckBox As System.Windows.Forms.CheckBox
End Class
