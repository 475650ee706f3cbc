<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintPreviewForm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DocumentSource As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialogBox As System.Windows.Forms.PrintDialog
    Friend WithEvents PreviewDialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents CopyModeRadioControl As System.Windows.Forms.RadioButton
    Friend WithEvents ScaleModeRadioControl As System.Windows.Forms.RadioButton
    Friend WithEvents OptionsGroupControl As System.Windows.Forms.GroupBox
    Friend WithEvents PaperSizeSelector As System.Windows.Forms.ComboBox
    Friend WithEvents InfoLabelControl As System.Windows.Forms.Label
    Friend WithEvents OrientationGroupControl As System.Windows.Forms.GroupBox
    Friend WithEvents LandscapeOption As System.Windows.Forms.RadioButton
    Friend WithEvents PortraitOption As System.Windows.Forms.RadioButton
    Friend WithEvents CloseCommand As System.Windows.Forms.Button
    Friend WithEvents PrintCommand As System.Windows.Forms.Button
End Class
