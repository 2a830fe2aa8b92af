' Form whose constructor builds its controls via InitializeComponent and whose Dispose frees the
' designer component container before base cleanup; it also holds a public ChangesMade flag and
' five private integers.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OptionsForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if freeing the components throws.
        Try
            ' Components are freed only on explicit disposal and only if the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ATCEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents LightsAutoShow As System.Windows.Forms.CheckBox
    Friend WithEvents Label60 As System.Windows.Forms.Label

    Public ChangesMade As Boolean

    Private OldFuel0, OldFuel25, OldFuel50, OldFuel75, OldFuelPitlane As Integer
End Class
