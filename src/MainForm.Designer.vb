<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.SourceDialog = New System.Windows.Forms.OpenFileDialog
    Me.PathPanel = New System.Windows.Forms.GroupBox
    Me.PathInput = New System.Windows.Forms.TextBox
    Me.BrowseAction = New System.Windows.Forms.Button
    Me.HintCaption = New System.Windows.Forms.Label
    Me.OptionsPanel = New System.Windows.Forms.GroupBox
    Me.FilterInput = New System.Windows.Forms.TextBox
    Me.ExtensionPicker = New System.Windows.Forms.ComboBox
    Me.ScanProgress = New System.Windows.Forms.ProgressBar
    Me.StatusText = New System.Windows.Forms.Label
    Me.ScanAction = New System.Windows.Forms.Button
    Me.ActionButton = New System.Windows.Forms.Button
    Me.DeleteAction = New System.Windows.Forms.Button
    Me.CancelAction = New System.Windows.Forms.Button
    Me.HelpAction = New System.Windows.Forms.Button
    Me.ExitAction = New System.Windows.Forms.Button
    Me.PathPanel.SuspendLayout()
    Me.OptionsPanel.SuspendLayout()
    Me.SuspendLayout()
    Me.Tag = ""
    '
    'PathInput
    '
    Me.PathInput.Location = New System.Drawing.Point(12, 20)
    Me.PathInput.Name = "PathInput"
    Me.PathInput.Size = New System.Drawing.Size(380, 19)
    Me.PathInput.TabIndex = 0
    '
    'BrowseAction
    '
    Me.BrowseAction.Location = New System.Drawing.Point(400, 18)
    Me.BrowseAction.Name = "BrowseAction"
    Me.BrowseAction.Size = New System.Drawing.Size(90, 23)
    Me.BrowseAction.TabIndex = 1
    Me.BrowseAction.Text = "BrowseAction"
    Me.BrowseAction.UseVisualStyleBackColor = True
    '
    'HintCaption
    '
    Me.HintCaption.AutoSize = True
    Me.HintCaption.Location = New System.Drawing.Point(12, 46)
    Me.HintCaption.Name = "HintCaption"
    Me.HintCaption.TabIndex = 2
    Me.HintCaption.Text = "HintCaption"
    '
    'PathPanel
    '
    Me.PathPanel.Controls.Add(Me.PathInput)
    Me.PathPanel.Controls.Add(Me.BrowseAction)
    Me.PathPanel.Controls.Add(Me.HintCaption)
    Me.PathPanel.Location = New System.Drawing.Point(12, 12)
    Me.PathPanel.Name = "PathPanel"
    Me.PathPanel.Size = New System.Drawing.Size(502, 70)
    Me.PathPanel.TabIndex = 0
    Me.PathPanel.TabStop = False
    Me.PathPanel.Text = "PathPanel"
    '
    'FilterInput
    '
    Me.FilterInput.Location = New System.Drawing.Point(12, 20)
    Me.FilterInput.Name = "FilterInput"
    Me.FilterInput.Size = New System.Drawing.Size(340, 19)
    Me.FilterInput.TabIndex = 0
    '
    'ExtensionPicker
    '
    Me.ExtensionPicker.Location = New System.Drawing.Point(360, 20)
    Me.ExtensionPicker.Name = "ExtensionPicker"
    Me.ExtensionPicker.Size = New System.Drawing.Size(130, 20)
    Me.ExtensionPicker.TabIndex = 1
    '
    'OptionsPanel
    '
    Me.OptionsPanel.Controls.Add(Me.FilterInput)
    Me.OptionsPanel.Controls.Add(Me.ExtensionPicker)
    Me.OptionsPanel.Location = New System.Drawing.Point(12, 88)
    Me.OptionsPanel.Name = "OptionsPanel"
    Me.OptionsPanel.Size = New System.Drawing.Size(502, 52)
    Me.OptionsPanel.TabIndex = 1
    Me.OptionsPanel.TabStop = False
    Me.OptionsPanel.Text = "OptionsPanel"
    '
    'ScanProgress
    '
    Me.ScanProgress.Location = New System.Drawing.Point(12, 150)
    Me.ScanProgress.Name = "ScanProgress"
    Me.ScanProgress.Size = New System.Drawing.Size(502, 20)
    Me.ScanProgress.Step = 1
    Me.ScanProgress.TabIndex = 2
    '
    'StatusText
    '
    Me.StatusText.Location = New System.Drawing.Point(12, 176)
    Me.StatusText.Name = "StatusText"
    Me.StatusText.Size = New System.Drawing.Size(502, 30)
    Me.StatusText.TabIndex = 3
    '
    'ScanAction
    '
    Me.ScanAction.Location = New System.Drawing.Point(12, 212)
    Me.ScanAction.Name = "ScanAction"
    Me.ScanAction.Size = New System.Drawing.Size(82, 28)
    Me.ScanAction.TabIndex = 4
    Me.ScanAction.Text = "ScanAction"
    Me.ScanAction.UseVisualStyleBackColor = True
    '
    'ActionButton
    '
    Me.ActionButton.Location = New System.Drawing.Point(96, 212)
    Me.ActionButton.Name = "ActionButton"
    Me.ActionButton.Size = New System.Drawing.Size(82, 28)
    Me.ActionButton.TabIndex = 5
    Me.ActionButton.Text = "ActionButton"
    Me.ActionButton.UseVisualStyleBackColor = True
    '
    'DeleteAction
    '
    Me.DeleteAction.Location = New System.Drawing.Point(180, 212)
    Me.DeleteAction.Name = "DeleteAction"
    Me.DeleteAction.Size = New System.Drawing.Size(82, 28)
    Me.DeleteAction.TabIndex = 6
    Me.DeleteAction.Text = "DeleteAction"
    Me.DeleteAction.UseVisualStyleBackColor = True
    '
    'CancelAction
    '
    Me.CancelAction.Location = New System.Drawing.Point(264, 212)
    Me.CancelAction.Name = "CancelAction"
    Me.CancelAction.Size = New System.Drawing.Size(82, 28)
    Me.CancelAction.TabIndex = 7
    Me.CancelAction.Text = "CancelAction"
    Me.CancelAction.UseVisualStyleBackColor = True
    '
    'HelpAction
    '
    Me.HelpAction.Location = New System.Drawing.Point(348, 212)
    Me.HelpAction.Name = "HelpAction"
    Me.HelpAction.Size = New System.Drawing.Size(82, 28)
    Me.HelpAction.TabIndex = 8
    Me.HelpAction.Text = "HelpAction"
    Me.HelpAction.UseVisualStyleBackColor = True
    '
    'ExitAction
    '
    Me.ExitAction.Location = New System.Drawing.Point(432, 212)
    Me.ExitAction.Name = "ExitAction"
    Me.ExitAction.Size = New System.Drawing.Size(82, 28)
    Me.ExitAction.TabIndex = 9
    Me.ExitAction.Text = "ExitAction"
    Me.ExitAction.UseVisualStyleBackColor = True
    '
    'MainForm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(526, 252)
    Me.Controls.Add(Me.PathPanel)
    Me.Controls.Add(Me.OptionsPanel)
    Me.Controls.Add(Me.ScanProgress)
    Me.Controls.Add(Me.StatusText)
    Me.Controls.Add(Me.ScanAction)
    Me.Controls.Add(Me.ActionButton)
    Me.Controls.Add(Me.DeleteAction)
    Me.Controls.Add(Me.CancelAction)
    Me.Controls.Add(Me.HelpAction)
    Me.Controls.Add(Me.ExitAction)
    Me.KeyPreview = True
    Me.Name = "MainForm"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "MainForm"
    Me.PathPanel.ResumeLayout(False)
    Me.PathPanel.PerformLayout()
    Me.OptionsPanel.ResumeLayout(False)
    Me.OptionsPanel.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents SourceDialog As System.Windows.Forms.OpenFileDialog
  Friend WithEvents ActionButton As System.Windows.Forms.Button
  Friend WithEvents StatusText As System.Windows.Forms.Label
  Friend WithEvents ScanProgress As System.Windows.Forms.ProgressBar
  Friend WithEvents OptionsPanel As System.Windows.Forms.GroupBox
  Friend WithEvents ExtensionPicker As System.Windows.Forms.ComboBox
  Friend WithEvents FilterInput As System.Windows.Forms.TextBox
  Friend WithEvents PathInput As System.Windows.Forms.TextBox
  Friend WithEvents PathCaption As System.Windows.Forms.Label
  Friend WithEvents CountCaption As System.Windows.Forms.Label
  Friend WithEvents SizeCaption As System.Windows.Forms.Label
  Friend WithEvents CancelAction As System.Windows.Forms.Button
  Friend WithEvents BrowseAction As System.Windows.Forms.Button
  Friend WithEvents ExitAction As System.Windows.Forms.Button
  Friend WithEvents PathPanel As System.Windows.Forms.GroupBox
  Friend WithEvents FilterCaption As System.Windows.Forms.Label
  Friend WithEvents HintCaption As System.Windows.Forms.Label
  Friend WithEvents ExtensionCaption As System.Windows.Forms.Label
  Friend WithEvents DateCaption As System.Windows.Forms.Label
  Friend WithEvents DeleteAction As System.Windows.Forms.Button
  Friend WithEvents ScanAction As System.Windows.Forms.Button
  Friend WithEvents TitleCaption As System.Windows.Forms.Label
  Friend WithEvents VersionCaption As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents HelpAction As System.Windows.Forms.Button
End Class
