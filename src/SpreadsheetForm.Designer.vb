<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpreadsheetForm
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MainSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView As FarPoint.Win.Spread.SheetView
    Friend WithEvents FirstButton As System.Windows.Forms.Button
    Friend WithEvents SecondButton As System.Windows.Forms.Button
    Friend WithEvents ThirdButton As System.Windows.Forms.Button
    Friend WithEvents FourthButton As System.Windows.Forms.Button
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineupSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LineupMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SheetContextMenu As System.Windows.Forms.ContextMenuStrip

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Tag = ""
        Me.components = New System.ComponentModel.Container
        Me.MainSpread = New FarPoint.Win.Spread.FpSpread
        Me.SheetView = New FarPoint.Win.Spread.SheetView
        Me.FirstButton = New System.Windows.Forms.Button
        Me.SecondButton = New System.Windows.Forms.Button
        Me.ThirdButton = New System.Windows.Forms.Button
        Me.FourthButton = New System.Windows.Forms.Button
        Me.MainMenu = New System.Windows.Forms.MenuStrip
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CutMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.InsertMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LineupSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.LineupMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SheetContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        CType(Me.MainSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu.SuspendLayout()
        Me.GridContextMenu.SuspendLayout()
        Me.SheetContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainSpread
        '
        Me.MainSpread.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainSpread.ContextMenuStrip = Me.GridContextMenu
        Me.MainSpread.EditModeReplace = True
        Me.MainSpread.Location = New System.Drawing.Point(12, 30)
        Me.MainSpread.Name = "MainSpread"
        Me.MainSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView})
        Me.MainSpread.Size = New System.Drawing.Size(660, 480)
        Me.MainSpread.TabIndex = 0
        '
        'SheetView
        '
        Me.SheetView.Reset()
        Me.SheetView.SheetName = "SheetView"
        Me.SheetView.ColumnCount = 5
        Me.SheetView.RowCount = 3000
        Me.SheetView.Columns.Get(0).AllowAutoFilter = True
        Me.SheetView.Columns.Get(1).AllowAutoFilter = True
        Me.SheetView.Columns.Get(2).AllowAutoFilter = True
        Me.SheetView.Columns.Get(3).AllowAutoFilter = True
        Me.SheetView.Columns.Get(4).AllowAutoFilter = True
        '
        'FirstButton
        '
        Me.FirstButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FirstButton.Location = New System.Drawing.Point(245, 522)
        Me.FirstButton.Name = "FirstButton"
        Me.FirstButton.Size = New System.Drawing.Size(100, 28)
        Me.FirstButton.TabIndex = 1
        Me.FirstButton.Text = "FirstButton"
        Me.FirstButton.UseVisualStyleBackColor = True
        '
        'SecondButton
        '
        Me.SecondButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecondButton.Location = New System.Drawing.Point(354, 522)
        Me.SecondButton.Name = "SecondButton"
        Me.SecondButton.Size = New System.Drawing.Size(100, 28)
        Me.SecondButton.TabIndex = 2
        Me.SecondButton.Text = "SecondButton"
        Me.SecondButton.UseVisualStyleBackColor = True
        '
        'ThirdButton
        '
        Me.ThirdButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThirdButton.Location = New System.Drawing.Point(463, 522)
        Me.ThirdButton.Name = "ThirdButton"
        Me.ThirdButton.Size = New System.Drawing.Size(100, 28)
        Me.ThirdButton.TabIndex = 3
        Me.ThirdButton.Text = "ThirdButton"
        Me.ThirdButton.UseVisualStyleBackColor = True
        '
        'FourthButton
        '
        Me.FourthButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FourthButton.Location = New System.Drawing.Point(572, 522)
        Me.FourthButton.Name = "FourthButton"
        Me.FourthButton.Size = New System.Drawing.Size(100, 28)
        Me.FourthButton.TabIndex = 4
        Me.FourthButton.Text = "FourthButton"
        Me.FourthButton.UseVisualStyleBackColor = True
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.EditMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(684, 24)
        Me.MainMenu.TabIndex = 5
        Me.MainMenu.Text = "MainMenu"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintMenuItem})
        Me.FileMenuItem.Name = "FileMenuItem"
        Me.FileMenuItem.Text = "FileMenuItem"
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.Name = "PrintMenuItem"
        Me.PrintMenuItem.Text = "PrintMenuItem"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutMenuItem, Me.CopyMenuItem, Me.PasteMenuItem, Me.EditSeparator, Me.InsertMenuItem, Me.DeleteMenuItem, Me.LineupSeparator, Me.LineupMenuItem})
        Me.EditMenuItem.Name = "EditMenuItem"
        Me.EditMenuItem.Text = "EditMenuItem"
        '
        'CutMenuItem
        '
        Me.CutMenuItem.Name = "CutMenuItem"
        Me.CutMenuItem.Text = "CutMenuItem"
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "CopyMenuItem"
        Me.CopyMenuItem.Text = "CopyMenuItem"
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = "PasteMenuItem"
        Me.PasteMenuItem.Text = "PasteMenuItem"
        '
        'EditSeparator
        '
        Me.EditSeparator.Name = "EditSeparator"
        '
        'InsertMenuItem
        '
        Me.InsertMenuItem.Name = "InsertMenuItem"
        Me.InsertMenuItem.Text = "InsertMenuItem"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = "DeleteMenuItem"
        Me.DeleteMenuItem.Text = "DeleteMenuItem"
        '
        'LineupSeparator
        '
        Me.LineupSeparator.Name = "LineupSeparator"
        '
        'LineupMenuItem
        '
        Me.LineupMenuItem.Name = "LineupMenuItem"
        Me.LineupMenuItem.Text = "LineupMenuItem"
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() { _
            New System.Windows.Forms.ToolStripMenuItem("CutToolStripButton", Nothing, AddressOf Me.CutToolStripButton_Click), _
            New System.Windows.Forms.ToolStripMenuItem("CopyToolStripButton", Nothing, AddressOf Me.CopyToolStripButton_Click), _
            New System.Windows.Forms.ToolStripMenuItem("PasteToolStripButton", Nothing, AddressOf Me.PasteToolStripButton_Click)})
        Me.GridContextMenu.Name = "GridContextMenu"
        '
        'SheetContextMenu
        '
        Me.SheetContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() { _
            New System.Windows.Forms.ToolStripMenuItem("InsertToolStripMenuItem", Nothing, AddressOf Me.InsertToolStripMenuItem_Click), _
            New System.Windows.Forms.ToolStripMenuItem("DeleteToolStripMenuItem", Nothing, AddressOf Me.DeleteToolStripMenuItem_Click), _
            New System.Windows.Forms.ToolStripMenuItem("LineupToolStripButton", Nothing, AddressOf Me.LineupToolStripButton_Click)})
        Me.SheetContextMenu.Name = "SheetContextMenu"
        '
        'SpreadsheetForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 562)
        Me.ContextMenuStrip = Me.SheetContextMenu
        Me.Controls.Add(Me.FourthButton)
        Me.Controls.Add(Me.ThirdButton)
        Me.Controls.Add(Me.SecondButton)
        Me.Controls.Add(Me.FirstButton)
        Me.Controls.Add(Me.MainSpread)
        Me.Controls.Add(Me.MainMenu)
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "SpreadsheetForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SpreadsheetForm"
        CType(Me.MainSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.GridContextMenu.ResumeLayout(False)
        Me.SheetContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
