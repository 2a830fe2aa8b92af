' Designer-managed half of the main window: it holds the form's controls as WithEvents fields, so
' that Handles clauses can bind to their events, and it releases the designer's component
' container on disposal. Because the form implements IMessageFilter, it can be registered with
' Application.AddMessageFilter to see window messages before they are sent to a control. The two
' key message ids give such a filter values to compare against Message.Msg.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, not during finalization. The
        ' container can be Nothing when no designer component needed one, so the check avoids a
        ' null reference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call comes after the container is released, so the form's handle and child
        ' controls are torn down last.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Several controls come in numbered sets of six (Speed up and down buttons, Variance displays
    ''' and Penalty LEDs), so each index has one of each kind.
    ''' </summary>
    Friend WithEvents Pitlane5 As GMS.Instruments.LED.LED
    Friend WithEvents Pitlane6 As GMS.Instruments.LED.LED
    Friend WithEvents RecordCarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditPaceThrottleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeedUp1 As System.Windows.Forms.Button
    Friend WithEvents SpeedDown1 As System.Windows.Forms.Button
    Friend WithEvents SpeedDown2 As System.Windows.Forms.Button
    Friend WithEvents SpeedUp2 As System.Windows.Forms.Button
    Friend WithEvents SpeedDown3 As System.Windows.Forms.Button
    Friend WithEvents SpeedUp3 As System.Windows.Forms.Button
    Friend WithEvents SpeedDown4 As System.Windows.Forms.Button
    Friend WithEvents SpeedUp4 As System.Windows.Forms.Button
    Friend WithEvents SpeedDown5 As System.Windows.Forms.Button
    Friend WithEvents SpeedUp5 As System.Windows.Forms.Button
    Friend WithEvents SpeedDown6 As System.Windows.Forms.Button
    Friend WithEvents SpeedUp6 As System.Windows.Forms.Button
    Friend WithEvents Variance1 As GMS.Instruments.NumericLed.NumericLed
    Friend WithEvents Variance2 As GMS.Instruments.NumericLed.NumericLed
    Friend WithEvents Variance3 As GMS.Instruments.NumericLed.NumericLed
    Friend WithEvents Variance4 As GMS.Instruments.NumericLed.NumericLed
    Friend WithEvents Variance5 As GMS.Instruments.NumericLed.NumericLed
    Friend WithEvents Variance6 As GMS.Instruments.NumericLed.NumericLed
    Friend WithEvents Penalty1 As GMS.Instruments.LED.LED
    Friend WithEvents Penalty2 As GMS.Instruments.LED.LED
    Friend WithEvents Penalty3 As GMS.Instruments.LED.LED
    Friend WithEvents Penalty4 As GMS.Instruments.LED.LED
    Friend WithEvents Penalty5 As GMS.Instruments.LED.LED
    Friend WithEvents Penalty6 As GMS.Instruments.LED.LED
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AutoConnectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistoryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UpdateMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These are the Win32 key press and release message ids (hex 100 and 101) that a message
    ''' filter sees in Message.Msg.
    ''' </summary>
    Private WM_KEYDOWN As Integer = 256
    Private WM_KEYUP As Integer = 257

#Region "CONSTRUCTION AND INITIALISATION"
    ''' <summary>
    ''' InitializeComponent must run first, because every control field stays Nothing until it has
    ''' run.
    ''' </summary>
    Public Sub New()
        ' This call is required
        InitializeComponent()

    End Sub

#End Region

End Class
