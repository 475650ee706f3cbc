<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm9
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm9))
        Me.Spread = New FarPoint.Win.Spread.FpSpread()
        Me.Sheet = New FarPoint.Win.Spread.SheetView()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        CType(Me.Spread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Spread
        '
        Me.Spread.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.Spread.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Spread.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.Spread.EditModeReplace = True
        Me.Spread.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.Spread.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spread.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("Right:LineRight,0,|;Left:LineLeft,0,|")
        Me.Spread.HorizontalScrollBar.Name = ""
        Me.Spread.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.Spread.HorizontalScrollBar.TabIndex = 10
        Me.Spread.Location = New System.Drawing.Point(12, 35)
        Me.Spread.Name = "FpSpread1"
        Me.Spread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Sheet})
        Me.Spread.Size = New System.Drawing.Size(815, 521)
        Me.Spread.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.Spread.TabIndex = 1
        Me.Spread.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("Right:LineRight,0,|;Left:LineLeft,0,|")
        Me.Spread.VerticalScrollBar.Name = ""
        Me.Spread.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.Spread.VerticalScrollBar.TabIndex = 11
        Me.Spread.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'Sheet
        '
        Me.Sheet.Reset()
        Me.Sheet.SheetName = "Sheet1"
        Me.Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Sheet.ColumnCount = 6
        Me.Sheet.RowCount = 1000
        Me.Sheet.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.Sheet.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefault"
        Me.Sheet.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.Sheet.ColumnFooterSheetCornerStyle.Parent = "FooterDefault"
        Me.Sheet.ColumnHeader.Cells.Get(0, 0).Value = "部品コード"
        Me.Sheet.ColumnHeader.Cells.Get(0, 1).Value = "部品名称"
        Me.Sheet.ColumnHeader.Cells.Get(0, 2).Value = "規格"
        Me.Sheet.ColumnHeader.Cells.Get(0, 3).Value = "数量"
        Me.Sheet.ColumnHeader.Cells.Get(0, 4).Value = "点検数"
        Me.Sheet.ColumnHeader.Cells.Get(0, 5).Value = "在庫数"
        Me.Sheet.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.Sheet.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefault"
        Me.Sheet.Columns.Get(0).Label = "部品コード"
        Me.Sheet.Columns.Get(0).Width = 144.0!
        Me.Sheet.Columns.Get(1).CellType = TextCellType3
        Me.Sheet.Columns.Get(1).Label = "部品名称"
        Me.Sheet.Columns.Get(1).Width = 135.0!
        Me.Sheet.Columns.Get(2).CellType = TextCellType4
        Me.Sheet.Columns.Get(2).Label = "規格"
        Me.Sheet.Columns.Get(2).Width = 119.0!
        NumberCellType3.DecimalPlaces = 6
        NumberCellType3.EnableSubEditor = False
        NumberCellType3.FixedPoint = False
        NumberCellType3.MaximumValue = 10000000.0R
        NumberCellType3.MinimumValue = 0.0R
        Me.Sheet.Columns.Get(3).CellType = NumberCellType3
        Me.Sheet.Columns.Get(3).Label = "数量"
        Me.Sheet.Columns.Get(3).Width = 115.0!
        NumberCellType4.DecimalPlaces = 6
        NumberCellType4.EnableSubEditor = False
        NumberCellType4.FixedPoint = False
        NumberCellType4.MaximumValue = 10000000.0R
        NumberCellType4.MinimumValue = 0.0R
        Me.Sheet.Columns.Get(4).CellType = NumberCellType4
        Me.Sheet.Columns.Get(4).Label = "点検数"
        Me.Sheet.Columns.Get(4).Width = 119.0!
        NumberCellType5.DecimalPlaces = 6
        NumberCellType5.EnableSubEditor = False
        NumberCellType5.FixedPoint = False
        NumberCellType5.MaximumValue = 10000000.0R
        NumberCellType5.MinimumValue = 0.0R
        Me.Sheet.Columns.Get(5).CellType = NumberCellType5
        Me.Sheet.Columns.Get(5).Label = "在庫数"
        Me.Sheet.Columns.Get(5).Width = 122.0!
        Me.Sheet.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.Sheet.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.Sheet.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.Sheet.FilterBarHeaderStyle.Parent = "FooterDefault"
        Me.Sheet.RowHeader.Columns.Default.Resizable = False
        Me.Sheet.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.Sheet.RowHeader.DefaultStyle.Parent = "FooterDefault"
        Me.Sheet.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.Sheet.SheetCornerStyle.Parent = "FooterDefault"
        Me.Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.EditMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MenuStrip1"
        Me.MainMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainMenu.Size = New System.Drawing.Size(841, 26)
        Me.MainMenu.TabIndex = 4
        Me.MainMenu.Text = "MenuStrip1"
        '
        'FileMenuItem
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintMenuItem})
        Me.FileMenuItem.Name = "File_ToolStripMenuItem"
        Me.FileMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.FileMenuItem.Text = "ファイル(&F)"
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.Name = "Print_ToolStripMenuItem"
        Me.PrintMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.PrintMenuItem.Text = "印刷(&P)..."
        '
        'EditMenuItem
        '
        Me.EditMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyMenuItem})
        Me.EditMenuItem.Name = "Edit_ToolStripMenuItem"
        Me.EditMenuItem.Size = New System.Drawing.Size(61, 22)
        Me.EditMenuItem.Text = "編集(&E)"
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "Copy_ToolStripMenuItem"
        Me.CopyMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.CopyMenuItem.Text = "コピー(&C)"
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.Location = New System.Drawing.Point(736, 560)
        Me.CloseButton.Name = "Button1"
        Me.CloseButton.Size = New System.Drawing.Size(91, 23)
        Me.CloseButton.TabIndex = 5
        Me.CloseButton.Text = "閉じる"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(61, 4)
        '
        'MainForm9
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 588)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.MainMenu)
        Me.Controls.Add(Me.Spread)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TempPartListForm"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "一時部品表"
        CType(Me.Spread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Spread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Sheet As FarPoint.Win.Spread.SheetView
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip

End Class
