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
