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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DocumentSource = New System.Drawing.Printing.PrintDocument
        Me.PrintDialogBox = New System.Windows.Forms.PrintDialog
        Me.PreviewDialog = New System.Windows.Forms.PrintPreviewDialog
        Me.OptionsGroupControl = New System.Windows.Forms.GroupBox
        Me.CopyModeRadioControl = New System.Windows.Forms.RadioButton
        Me.ScaleModeRadioControl = New System.Windows.Forms.RadioButton
        Me.PaperSizeSelector = New System.Windows.Forms.ComboBox
        Me.InfoLabelControl = New System.Windows.Forms.Label
        Me.OrientationGroupControl = New System.Windows.Forms.GroupBox
        Me.PortraitOption = New System.Windows.Forms.RadioButton
        Me.LandscapeOption = New System.Windows.Forms.RadioButton
        Me.CloseCommand = New System.Windows.Forms.Button
        Me.PrintCommand = New System.Windows.Forms.Button
        Me.OptionsGroupControl.SuspendLayout()
        Me.OrientationGroupControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrintDialogBox
        '
        Me.PrintDialogBox.Document = Me.DocumentSource
        '
        'PreviewDialog
        '
        Me.PreviewDialog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewDialog.Document = Me.DocumentSource
        Me.PreviewDialog.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.PreviewDialog.Location = New System.Drawing.Point(324, 0)
        Me.PreviewDialog.Name = "PreviewDialog"
        Me.PreviewDialog.Size = New System.Drawing.Size(600, 700)
        Me.PreviewDialog.TopLevel = False
        '
        'OptionsGroupControl
        '
        Me.OptionsGroupControl.Controls.Add(Me.CopyModeRadioControl)
        Me.OptionsGroupControl.Controls.Add(Me.ScaleModeRadioControl)
        Me.OptionsGroupControl.Location = New System.Drawing.Point(12, 84)
        Me.OptionsGroupControl.Name = "OptionsGroupControl"
        Me.OptionsGroupControl.Size = New System.Drawing.Size(300, 66)
        Me.OptionsGroupControl.TabIndex = 2
        Me.OptionsGroupControl.TabStop = False
        Me.OptionsGroupControl.Text = "OptionsGroupControl"
        '
        'CopyModeRadioControl
        '
        Me.CopyModeRadioControl.Checked = True
        Me.CopyModeRadioControl.Location = New System.Drawing.Point(12, 18)
        Me.CopyModeRadioControl.Name = "CopyModeRadioControl"
        Me.CopyModeRadioControl.Size = New System.Drawing.Size(280, 20)
        Me.CopyModeRadioControl.TabIndex = 0
        Me.CopyModeRadioControl.TabStop = True
        Me.CopyModeRadioControl.Text = "CopyModeRadioControl"
        '
        'ScaleModeRadioControl
        '
        Me.ScaleModeRadioControl.Location = New System.Drawing.Point(12, 40)
        Me.ScaleModeRadioControl.Name = "ScaleModeRadioControl"
        Me.ScaleModeRadioControl.Size = New System.Drawing.Size(280, 20)
        Me.ScaleModeRadioControl.TabIndex = 1
        Me.ScaleModeRadioControl.Text = "ScaleModeRadioControl"
        '
        'PaperSizeSelector
        '
        Me.PaperSizeSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaperSizeSelector.Location = New System.Drawing.Point(12, 158)
        Me.PaperSizeSelector.Name = "PaperSizeSelector"
        Me.PaperSizeSelector.Size = New System.Drawing.Size(300, 20)
        Me.PaperSizeSelector.TabIndex = 3
        '
        'InfoLabelControl
        '
        Me.InfoLabelControl.Location = New System.Drawing.Point(12, 186)
        Me.InfoLabelControl.Name = "InfoLabelControl"
        Me.InfoLabelControl.Size = New System.Drawing.Size(300, 20)
        Me.InfoLabelControl.TabIndex = 4
        Me.InfoLabelControl.Text = "InfoLabelControl"
        '
        'OrientationGroupControl
        '
        Me.OrientationGroupControl.Controls.Add(Me.PortraitOption)
        Me.OrientationGroupControl.Controls.Add(Me.LandscapeOption)
        Me.OrientationGroupControl.Location = New System.Drawing.Point(12, 12)
        Me.OrientationGroupControl.Name = "OrientationGroupControl"
        Me.OrientationGroupControl.Size = New System.Drawing.Size(300, 66)
        Me.OrientationGroupControl.TabIndex = 1
        Me.OrientationGroupControl.TabStop = False
        Me.OrientationGroupControl.Text = "OrientationGroupControl"
        '
        'PortraitOption
        '
        Me.PortraitOption.Checked = True
        Me.PortraitOption.Location = New System.Drawing.Point(12, 18)
        Me.PortraitOption.Name = "PortraitOption"
        Me.PortraitOption.Size = New System.Drawing.Size(280, 20)
        Me.PortraitOption.TabIndex = 0
        Me.PortraitOption.TabStop = True
        Me.PortraitOption.Text = "PortraitOption"
        '
        'LandscapeOption
        '
        Me.LandscapeOption.Location = New System.Drawing.Point(12, 40)
        Me.LandscapeOption.Name = "LandscapeOption"
        Me.LandscapeOption.Size = New System.Drawing.Size(280, 20)
        Me.LandscapeOption.TabIndex = 1
        Me.LandscapeOption.Text = "LandscapeOption"
        '
        'PrintCommand
        '
        Me.PrintCommand.Location = New System.Drawing.Point(12, 214)
        Me.PrintCommand.Name = "PrintCommand"
        Me.PrintCommand.Size = New System.Drawing.Size(145, 32)
        Me.PrintCommand.TabIndex = 5
        Me.PrintCommand.Text = "PrintCommand"
        Me.PrintCommand.UseVisualStyleBackColor = True
        '
        'CloseCommand
        '
        Me.CloseCommand.Location = New System.Drawing.Point(167, 214)
        Me.CloseCommand.Name = "CloseCommand"
        Me.CloseCommand.Size = New System.Drawing.Size(145, 32)
        Me.CloseCommand.TabIndex = 0
        Me.CloseCommand.Text = "CloseCommand"
        Me.CloseCommand.UseVisualStyleBackColor = True
        '
        'PrintPreviewForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(924, 700)
        Me.Controls.Add(Me.PreviewDialog)
        Me.Controls.Add(Me.OrientationGroupControl)
        Me.Controls.Add(Me.OptionsGroupControl)
        Me.Controls.Add(Me.PaperSizeSelector)
        Me.Controls.Add(Me.InfoLabelControl)
        Me.Controls.Add(Me.PrintCommand)
        Me.Controls.Add(Me.CloseCommand)
        Me.MinimizeBox = False
        Me.Name = "PrintPreviewForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "PrintPreviewForm"
        Me.OptionsGroupControl.ResumeLayout(False)
        Me.OrientationGroupControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
