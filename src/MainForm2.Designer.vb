<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm2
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

    Friend WithEvents Spread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Sheet As FarPoint.Win.Spread.SheetView
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ConfirmButton As System.Windows.Forms.Button
    Friend WithEvents ExtraButton As System.Windows.Forms.Button
    Friend WithEvents PrintSetup As System.Windows.Forms.PrintDialog
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LineupMenu As System.Windows.Forms.ToolStripMenuItem
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Tag = ""
        Me.components = New System.ComponentModel.Container()
        Me.Spread = New FarPoint.Win.Spread.FpSpread()
        Me.Sheet = New FarPoint.Win.Spread.SheetView()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.ExtraButton = New System.Windows.Forms.Button()
        Me.PrintSetup = New System.Windows.Forms.PrintDialog()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.LineupMenu = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.Spread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Spread
        '
        Me.Spread.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Spread.EditModeReplace = True
        Me.Spread.Location = New System.Drawing.Point(12, 30)
        Me.Spread.Name = "Spread"
        Me.Spread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Sheet})
        Me.Spread.Size = New System.Drawing.Size(760, 480)
        Me.Spread.TabIndex = 0
        '
        'Sheet
        '
        Me.Sheet.Reset()
        Me.Sheet.SheetName = "Sheet"
        Me.Sheet.ColumnCount = 6
        Me.Sheet.RowCount = 6000
        Me.Sheet.Columns.Get(0).AllowAutoFilter = True
        Me.Sheet.Columns.Get(1).AllowAutoFilter = True
        Me.Sheet.Columns.Get(2).AllowAutoFilter = True
        Me.Sheet.Columns.Get(3).AllowAutoFilter = True
        Me.Sheet.Columns.Get(4).AllowAutoFilter = True
        Me.Sheet.Columns.Get(5).AllowAutoFilter = True
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(454, 522)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(100, 28)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = "SaveButton"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ConfirmButton
        '
        Me.ConfirmButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ConfirmButton.Location = New System.Drawing.Point(563, 522)
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.Size = New System.Drawing.Size(100, 28)
        Me.ConfirmButton.TabIndex = 2
        Me.ConfirmButton.Text = "ConfirmButton"
        Me.ConfirmButton.UseVisualStyleBackColor = True
        '
        'ExtraButton
        '
        Me.ExtraButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExtraButton.Location = New System.Drawing.Point(672, 522)
        Me.ExtraButton.Name = "ExtraButton"
        Me.ExtraButton.Size = New System.Drawing.Size(100, 28)
        Me.ExtraButton.TabIndex = 3
        Me.ExtraButton.Text = "ExtraButton"
        Me.ExtraButton.UseVisualStyleBackColor = True
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenu})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(784, 24)
        Me.MainMenu.TabIndex = 4
        Me.MainMenu.Text = "MainMenu"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintMenu})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Text = "FileMenu"
        '
        'PrintMenu
        '
        Me.PrintMenu.Name = "PrintMenu"
        Me.PrintMenu.Text = "PrintMenu"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutMenu, Me.CopyMenu, Me.PasteMenu, Me.Separator1, Me.InsertMenu, Me.DeleteMenu, Me.Separator2, Me.LineupMenu})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Text = "EditMenu"
        '
        'CutMenu
        '
        Me.CutMenu.Name = "CutMenu"
        Me.CutMenu.Text = "CutMenu"
        '
        'CopyMenu
        '
        Me.CopyMenu.Name = "CopyMenu"
        Me.CopyMenu.Text = "CopyMenu"
        '
        'PasteMenu
        '
        Me.PasteMenu.Name = "PasteMenu"
        Me.PasteMenu.Text = "PasteMenu"
        '
        'Separator1
        '
        Me.Separator1.Name = "Separator1"
        '
        'InsertMenu
        '
        Me.InsertMenu.Name = "InsertMenu"
        Me.InsertMenu.Text = "InsertMenu"
        '
        'DeleteMenu
        '
        Me.DeleteMenu.Name = "DeleteMenu"
        Me.DeleteMenu.Text = "DeleteMenu"
        '
        'Separator2
        '
        Me.Separator2.Name = "Separator2"
        '
        'LineupMenu
        '
        Me.LineupMenu.Name = "LineupMenu"
        Me.LineupMenu.Text = "LineupMenu"
        '
        'MainForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.ExtraButton)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.Spread)
        Me.Controls.Add(Me.MainMenu)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "MainForm2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MainForm2"
        CType(Me.Spread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
