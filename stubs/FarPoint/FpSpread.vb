' Stand-in for FarPoint Spread (not served by any registry here): the grid control. It draws its
' active sheet, scrolls, lets a user select a cell or a range and type into a cell, filters a
' column from its header, and raises the events the forms handle. Only what the project calls.

Namespace FarPoint.Win.Spread

    Public Class FpSpread
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>Before a paste; Handled = True stops it.</summary>
        Public Event ClipboardPasting(sender As Object, e As ClipboardPastingEventArgs)
        Public Event ClipboardPasted(sender As Object, e As ClipboardPastedEventArgs)
        ''' <summary>The editor is open; EditingControl is the editor until EditModeOff.</summary>
        Public Event EditModeOn(sender As Object, e As EventArgs)
        ''' <summary>The editor is closing; EditingControl is still the editor.</summary>
        Public Event EditModeOff(sender As Object, e As EventArgs)
        ''' <summary>The user moves the active cell; the old cell is still active.</summary>
        Public Event LeaveCell(sender As Object, e As LeaveCellEventArgs)
        Public Event CellClick(sender As Object, e As CellClickEventArgs)
        ''' <summary>The user picked another item in a combo cell's editor.</summary>
        Public Event ComboSelChange(sender As Object, e As EditorNotifyEventArgs)
        ''' <summary>The user set or cleared a column's filter from its header.</summary>
        Public Event AutoFilteredColumn(sender As Object, e As AutoFilteredColumnEventArgs)

        Public ReadOnly Property Sheets As SheetViewCollection
        ''' <summary>True: opening the editor selects the text and typing replaces it; False: the text is kept.</summary>
        Public Property EditModeReplace As Boolean

        ' Designer-only settings: held, changing nothing.
        Public Property ButtonDrawMode As ButtonDrawModes
        Public Property FocusRenderer As DefaultFocusIndicatorRenderer
        Public ReadOnly Property HorizontalScrollBar As New ScrollBarSettings()
        Public ReadOnly Property VerticalScrollBar As New ScrollBarSettings()
        Public Property Skin As SpreadSkin
        Public Property VisualStyles As Global.FarPoint.Win.VisualStyles

        Private ReadOnly _vbar As New VScrollBar()
        Private ReadOnly _hbar As New HScrollBar()
        Private ReadOnly _textEditor As CellTextBox
        Private ReadOnly _comboEditor As CellComboBox
        ''' <summary>The open editor, Nothing when not editing, and the cell it edits.</summary>
        Private _editor As Control
        Private _editRow, _editCol As Integer
        Private _closing, _starting As Boolean
        ''' <summary>First shown row (index into the visible rows) and first shown column.</summary>
        Private _topRow, _leftCol As Integer
        ''' <summary>0 none, 1 dragging over cells, 2 dragging over row headers.</summary>
        Private _drag As Integer

        Public Sub New()
            Sheets = New SheetViewCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.Selectable Or ControlStyles.ResizeRedraw, True)
            TabStop = True
            _textEditor = New CellTextBox(Me)
            _comboEditor = New CellComboBox(Me)
            _vbar.Dock = DockStyle.Right
            _hbar.Dock = DockStyle.Bottom
            Controls.AddRange(New Control() {_textEditor, _comboEditor, _vbar, _hbar})
            AddHandler _vbar.ValueChanged, Sub() ScrollTo(_vbar.Value, _leftCol)
            AddHandler _hbar.ValueChanged, Sub() ScrollTo(_topRow, _hbar.Value)
            ' Keys stay with the grid after a scroll bar is clicked.
            AddHandler _vbar.GotFocus, Sub() Focus()
            AddHandler _hbar.GotFocus, Sub() Focus()
        End Sub

        ''' <summary>The sheet shown (the first one), Nothing while there is none.</summary>
        Public ReadOnly Property ActiveSheet As SheetView
            Get
                ' This always returns the first sheet. In Spread, ActiveSheet follows
                ' ActiveSheetIndex and can be set, so another sheet can be the active one.
                Return If(Sheets.Count = 0, Nothing, Sheets(0))
            End Get
        End Property

        Public ReadOnly Property EditMode As Boolean
            Get
                Return _editor IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property EditingControl As Control
            Get
                Return _editor
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Sub SetCursor(type As CursorType, cursor As Cursor)
            ' The type argument is ignored here, and the cursor is set for the whole control. In
            ' Spread, SetCursor sets the cursor only for the area of the grid that the type names.
            Me.Cursor = cursor
        End Sub

        ''' <summary>Scrolls as little as needed to show the active cell.</summary>
        Public Sub ShowActiveCell(vertical As VerticalPosition, horizontal As HorizontalPosition)
            ' vertical and horizontal are ignored, and the stub always scrolls as little as
            ' needed. In Spread these arguments choose where the active cell ends up in the view,
            ' such as at the top or in the centre.
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing OrElse sheet.RowCount = 0 OrElse sheet.ColumnCount = 0 Then Return
            Dim top As Integer = _topRow
            Dim left As Integer = _leftCol
            Dim vi As Integer = sheet.RowFilter.VisibleRows().BinarySearch(sheet.ActiveRowIndex)
            If vi >= 0 Then
                If vi < top Then top = vi
                If vi >= top + RowsFit() Then top = vi - RowsFit() + 1
            End If
            Dim col As Integer = sheet.ActiveColumnIndex
            If col < left Then left = col
            While left < col AndAlso ColumnX(sheet, col, left) + sheet.ColumnList(col).Width > DataArea.Right
                left += 1
            End While
            ScrollTo(top, left)
        End Sub

#Region "Editing"

        ''' <summary>
        ''' Opens the editor on the active cell (a combo box for a combo cell, else a text box) with
        ''' the cell's text; it is selected when EditModeReplace or selectAll is True. Locked cells
        ''' do not open.
        ''' </summary>
        Public Sub StartCellEditing(e As EventArgs, selectAll As Boolean)
            Dim sheet As SheetView = ActiveSheet
            If EditMode OrElse sheet Is Nothing OrElse sheet.RowCount = 0 OrElse sheet.ColumnCount = 0 Then Return
            _editRow = sheet.ActiveRowIndex
            _editCol = sheet.ActiveColumnIndex
            If sheet.IsLocked(_editRow, _editCol) Then Return
            ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
            Dim text As String = sheet.TextAt(_editRow, _editCol)
            Dim combo As ComboBoxCellType = TryCast(sheet.GetCellType(_editRow, _editCol), ComboBoxCellType)
            _starting = True
            If combo IsNot Nothing Then
                _comboEditor.Items.Clear()
                _comboEditor.Items.AddRange(combo.Items)
                _comboEditor.DropDownStyle = If(combo.Editable, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                _comboEditor.SelectedIndex = Array.IndexOf(combo.Items, text)
                If combo.Editable Then _comboEditor.Text = text
                _editor = _comboEditor
            Else
                _textEditor.Text = text
                _editor = _textEditor
            End If
            Dim bounds As Rectangle = CellBounds(sheet, _editRow, _editCol)
            _editor.Font = Font
            _editor.SetBounds(bounds.X + 1, bounds.Y + 1, Math.Max(bounds.Width - 1, 8), Math.Max(bounds.Height - 1, 8))
            _editor.Visible = True
            _editor.Focus()
            PlaceCaret(EditModeReplace OrElse selectAll)
            _starting = False
            RaiseEvent EditModeOn(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Closes the editor, writing its text into the cell. False when no editor was open.</summary>
        Public Function StopCellEditing() As Boolean
            If _editor Is Nothing OrElse _closing Then Return False
            _closing = True
            Try
                ActiveSheet.Cells(_editRow, _editCol).Text = _editor.Text
                CloseEditor()
            Finally
                _closing = False
            End Try
            Return True
        End Function

        ''' <summary>Closes the editor and leaves the cell as it was.</summary>
        Public Sub CancelCellEditing()
            If _editor Is Nothing OrElse _closing Then Return
            _closing = True
            Try
                CloseEditor()
            Finally
                _closing = False
            End Try
        End Sub

        Private Sub CloseEditor()
            RaiseEvent EditModeOff(Me, EventArgs.Empty)
            Dim editor As Control = _editor
            _editor = Nothing
            If editor.ContainsFocus Then Focus()
            editor.Visible = False
            Invalidate()
        End Sub

        ''' <summary>Typing into a cell that is not being edited opens the editor with that character.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse EditMode OrElse Char.IsControl(e.KeyChar) Then Return
            StartCellEditing(e, False)
            If _editor Is _comboEditor AndAlso _comboEditor.DropDownStyle = ComboBoxStyle.DropDownList Then
                Dim index As Integer = _comboEditor.FindString(e.KeyChar)
                If index >= 0 Then _comboEditor.SelectedIndex = index
                _comboEditor.DroppedDown = True
            ElseIf _editor IsNot Nothing Then
                _editor.Text = If(EditModeReplace, "", _editor.Text) & e.KeyChar
                PlaceCaret(False)
            End If
            e.Handled = True
        End Sub

        ''' <summary>Puts the editor's caret after its text, or selects the text.</summary>
        Private Sub PlaceCaret(selectAll As Boolean)
            If _editor Is _textEditor Then
                _textEditor.Select(If(selectAll, 0, _textEditor.TextLength), If(selectAll, _textEditor.TextLength, 0))
            ElseIf _comboEditor.DropDownStyle = ComboBoxStyle.DropDown Then
                _comboEditor.Select(If(selectAll, 0, _comboEditor.Text.Length), If(selectAll, _comboEditor.Text.Length, 0))
            End If
        End Sub

        ''' <summary>Keys the editor leaves to the grid, after the editor's KeyDown handlers.</summary>
        Friend Sub EditorKeyDown(e As KeyEventArgs)
            If e.Handled OrElse Not EditMode Then Return
            Select Case e.KeyCode
                Case Keys.Enter
                    MoveBy(If(e.Shift, -1, 1), 0, False)
                Case Keys.Tab
                    MoveBy(0, If(e.Shift, -1, 1), False)
                Case Keys.Up, Keys.Down
                    If _editor Is _comboEditor Then Return
                    MoveBy(If(e.KeyCode = Keys.Up, -1, 1), 0, False)
                Case Else
                    Return
            End Select
            e.Handled = True
            e.SuppressKeyPress = True
        End Sub

        Friend Sub EditorLostFocus()
            If Not _starting AndAlso ContainsFocus = False Then StopCellEditing()
        End Sub

        Friend Sub EditorSelectionChanged()
            If _starting OrElse _editor IsNot _comboEditor Then Return
            RaiseEvent ComboSelChange(Me, New EditorNotifyEventArgs(_editRow, _editCol, _comboEditor))
        End Sub

#End Region

#Region "Moving and selecting"

        ''' <summary>
        ''' Makes (row, col) the active cell as a user does: closes the editor, raises LeaveCell
        ''' while the old cell is still active, then moves and scrolls to it.
        ''' </summary>
        Private Sub MoveTo(row As Integer, col As Integer)
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing OrElse sheet.RowCount = 0 OrElse sheet.ColumnCount = 0 Then Return
            row = Math.Max(0, Math.Min(row, sheet.RowCount - 1))
            col = Math.Max(0, Math.Min(col, sheet.ColumnCount - 1))
            StopCellEditing()
            If row <> sheet.ActiveRowIndex OrElse col <> sheet.ActiveColumnIndex Then
                RaiseEvent LeaveCell(Me, New LeaveCellEventArgs(sheet.ActiveRowIndex, sheet.ActiveColumnIndex, row, col))
            End If
            sheet.SetActiveCell(row, col)
            ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
        End Sub

        ''' <summary>Moves the active cell (or with extend the selection's lead) by visible rows and columns.</summary>
        Private Sub MoveBy(rows As Integer, cols As Integer, extend As Boolean)
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing Then Return
            Dim sel As DefaultSheetSelectionModel = sheet.Models.Selection
            Dim fromRow As Integer = If(extend, sel.LeadRow, sheet.ActiveRowIndex)
            Dim fromCol As Integer = If(extend, sel.LeadColumn, sheet.ActiveColumnIndex)
            Dim visible As List(Of Integer) = sheet.RowFilter.VisibleRows()
            If visible.Count = 0 Then Return
            Dim vi As Integer = visible.BinarySearch(fromRow)
            If vi < 0 Then vi = Math.Min(Not vi, visible.Count - 1)
            Dim row As Integer = visible(Math.Max(0, Math.Min(vi + rows, visible.Count - 1)))
            Dim col As Integer = Math.Max(0, Math.Min(fromCol + cols, sheet.ColumnCount - 1))
            If extend Then ExtendTo(row, col) Else MoveTo(row, col)
        End Sub

        ''' <summary>Moves the selection's lead to (row, col); the anchor and active cell stay.</summary>
        Private Sub ExtendTo(row As Integer, col As Integer)
            Dim sheet As SheetView = ActiveSheet
            Dim sel As DefaultSheetSelectionModel = sheet.Models.Selection
            sel.SetSelection(sel.AnchorRow, sel.AnchorColumn, row, col)
            Invalidate()
        End Sub

        ''' <summary>Selects whole rows from the anchor row to row.</summary>
        Private Sub SelectRows(anchorRow As Integer, row As Integer)
            ActiveSheet.Models.Selection.SetSelection(anchorRow, 0, row, ActiveSheet.ColumnCount - 1)
            Invalidate()
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Tab, Keys.Enter, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>The grid's own keys, after the KeyDown handlers (which may open the editor on F2).</summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim sheet As SheetView = ActiveSheet
            If e.Handled OrElse EditMode OrElse sheet Is Nothing Then Return
            Select Case e.KeyCode
                Case Keys.Up, Keys.Down
                    MoveBy(If(e.KeyCode = Keys.Up, -1, 1), 0, e.Shift)
                Case Keys.Left, Keys.Right
                    MoveBy(0, If(e.KeyCode = Keys.Left, -1, 1), e.Shift)
                Case Keys.PageUp, Keys.PageDown
                    MoveBy(If(e.KeyCode = Keys.PageUp, -RowsFit(), RowsFit()), 0, e.Shift)
                Case Keys.Home, Keys.End
                    MoveBy(If(e.Control, If(e.KeyCode = Keys.Home, -sheet.RowCount, sheet.RowCount), 0), If(e.KeyCode = Keys.Home, -sheet.ColumnCount, sheet.ColumnCount), e.Shift)
                Case Keys.Enter
                    MoveBy(If(e.Shift, -1, 1), 0, False)
                Case Keys.Tab
                    MoveBy(0, If(e.Shift, -1, 1), False)
                Case Keys.F2
                    StartCellEditing(e, False)
                Case Keys.C, Keys.X, Keys.V
                    If Not e.Control Then Return
                    If e.KeyCode = Keys.C Then sheet.ClipboardCopy()
                    If e.KeyCode = Keys.X Then sheet.ClipboardCut()
                    If e.KeyCode = Keys.V Then sheet.ClipboardPaste()
                Case Else
                    Return
            End Select
            e.Handled = True
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            ' While editing, the editor keeps the focus until the click closes it.
            If Not EditMode Then Focus()
            Dim sheet As SheetView = ActiveSheet
            Dim row, col As Integer
            Dim area As Integer = HitTest(e.Location, row, col)
            If sheet Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
            Select Case area
                Case 1
                    Dim wasActive As Boolean = row = sheet.ActiveRowIndex AndAlso col = sheet.ActiveColumnIndex
                    If ModifierKeys = Keys.Shift Then
                        StopCellEditing()
                        ExtendTo(row, col)
                    Else
                        MoveTo(row, col)
                        If wasActive AndAlso TypeOf sheet.GetCellType(row, col) Is ComboBoxCellType Then
                            StartCellEditing(e, False)
                            If _editor Is _comboEditor Then _comboEditor.DroppedDown = True
                        End If
                    End If
                    _drag = 1
                Case 2
                    If sheet.ColumnList(col).AllowAutoFilter Then ShowFilterMenu(col)
                Case 3
                    If ModifierKeys = Keys.Shift Then
                        StopCellEditing()
                        SelectRows(sheet.Models.Selection.AnchorRow, row)
                    Else
                        MoveTo(row, 0)
                        SelectRows(row, row)
                    End If
                    _drag = 2
            End Select
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim row, col As Integer
            Dim area As Integer = HitTest(e.Location, row, col)
            If _drag = 1 AndAlso area = 1 Then
                Dim sel As DefaultSheetSelectionModel = ActiveSheet.Models.Selection
                If row <> sel.LeadRow OrElse col <> sel.LeadColumn Then ExtendTo(row, col)
            ElseIf _drag = 2 AndAlso (area = 1 OrElse area = 3) Then
                If row <> ActiveSheet.Models.Selection.LeadRow Then SelectRows(ActiveSheet.Models.Selection.AnchorRow, row)
            End If
        End Sub

        ''' <summary>CellClick reports the button and the pointer in the grid's coordinates.</summary>
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _drag = 0
            Dim row, col As Integer
            If HitTest(e.Location, row, col) = 1 Then RaiseEvent CellClick(Me, New CellClickEventArgs(e.Button, row, col, e.X, e.Y))
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim row, col As Integer
            If e.Button = MouseButtons.Left AndAlso HitTest(e.Location, row, col) = 1 Then StartCellEditing(e, False)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            StopCellEditing()
            ScrollTo(_topRow - Math.Sign(e.Delta) * 3, _leftCol)
        End Sub

#End Region

#Region "Filter"

        ''' <summary>
        ''' The column header's filter list: "*" shows every row, each other entry is a text of the
        ''' column that rows must have. The current choice is checked.
        ''' </summary>
        Private Sub ShowFilterMenu(col As Integer)
            Dim sheet As SheetView = ActiveSheet
            StopCellEditing()
            Dim current As String = sheet.RowFilter.Criterion(col)
            Dim values As New SortedSet(Of String)(StringComparer.Ordinal)
            For r As Integer = 0 To sheet.RowCount - 1
                If sheet.TextAt(r, col) <> "" Then values.Add(sheet.TextAt(r, col))
            Next
            Dim menu As New ContextMenuStrip()
            Dim all As ToolStripMenuItem = CType(menu.Items.Add("*"), ToolStripMenuItem)
            all.Checked = current Is Nothing
            For Each value As String In values
                Dim item As ToolStripMenuItem = CType(menu.Items.Add(value), ToolStripMenuItem)
                item.Tag = value
                item.Checked = value = current
            Next
            ' Each entry's Click, which Mono raises for the mouse and for Enter (ItemClicked only for the mouse).
            For Each entry As ToolStripItem In menu.Items
                AddHandler entry.Click, Sub() ApplyFilter(col, TryCast(entry.Tag, String))
            Next
            AddHandler menu.Closed, Sub() BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            Dim bounds As Rectangle = CellBounds(sheet, -1, col)
            menu.Show(Me, New Point(bounds.Left, bounds.Bottom))
        End Sub

        Private Sub ApplyFilter(col As Integer, value As String)
            Dim sheet As SheetView = ActiveSheet
            sheet.RowFilter.SetFilter(col, value)
            Dim visible As List(Of Integer) = sheet.RowFilter.VisibleRows()
            If visible.Count > 0 AndAlso visible.BinarySearch(sheet.ActiveRowIndex) < 0 Then sheet.SetActiveCell(visible(0), sheet.ActiveColumnIndex)
            ScrollTo(_topRow, _leftCol)
            Invalidate()
            RaiseEvent AutoFilteredColumn(Me, New AutoFilteredColumnEventArgs(col))
        End Sub

#End Region

#Region "Layout and painting"

        Private ReadOnly Property RowHeight As Integer
            Get
                Return Math.Max(20, Font.Height + 6)
            End Get
        End Property

        Private ReadOnly Property RowHeaderWidth As Integer
            Get
                Dim count As Integer = If(ActiveSheet Is Nothing, 0, ActiveSheet.RowCount)
                Return Math.Max(36, TextRenderer.MeasureText(CStr(count), Font).Width + 12)
            End Get
        End Property

        ''' <summary>The area of the cells, right of the row headers and below the column headers.</summary>
        Private ReadOnly Property DataArea As Rectangle
            Get
                Return Rectangle.FromLTRB(RowHeaderWidth, RowHeight, ClientSize.Width - _vbar.Width, ClientSize.Height - _hbar.Height)
            End Get
        End Property

        Private Function RowsFit() As Integer
            Return Math.Max(1, DataArea.Height \ RowHeight)
        End Function

        ''' <summary>The x of a column's left edge when left is the first column shown.</summary>
        Private Function ColumnX(sheet As SheetView, col As Integer, left As Integer) As Integer
            Dim x As Integer = DataArea.Left
            For c As Integer = left To col - 1
                x += CInt(sheet.ColumnList(c).Width)
            Next
            Return x
        End Function

        ''' <summary>A cell's rectangle on screen (row -1: its column header); empty when its row is hidden.</summary>
        Private Function CellBounds(sheet As SheetView, row As Integer, col As Integer) As Rectangle
            Dim y As Integer = 0
            If row >= 0 Then
                Dim vi As Integer = sheet.RowFilter.VisibleRows().BinarySearch(row)
                If vi < 0 Then Return Rectangle.Empty
                y = DataArea.Top + (vi - _topRow) * RowHeight
            End If
            Return New Rectangle(ColumnX(sheet, col, _leftCol), y, CInt(sheet.ColumnList(col).Width), RowHeight)
        End Function

        ''' <summary>What lies at a point: 0 nothing, 1 a cell, 2 a column header, 3 a row header.</summary>
        Private Function HitTest(pt As Point, ByRef row As Integer, ByRef col As Integer) As Integer
            Dim sheet As SheetView = ActiveSheet
            Dim area As Rectangle = DataArea
            If sheet Is Nothing OrElse pt.X >= area.Right OrElse pt.Y >= area.Bottom Then Return 0
            row = -1
            col = -1
            If pt.Y >= area.Top Then
                Dim visible As List(Of Integer) = sheet.RowFilter.VisibleRows()
                Dim vi As Integer = _topRow + (pt.Y - area.Top) \ RowHeight
                If vi < visible.Count Then row = visible(vi)
            End If
            If pt.X >= area.Left Then
                Dim x As Integer = area.Left
                For c As Integer = _leftCol To sheet.ColumnCount - 1
                    x += CInt(sheet.ColumnList(c).Width)
                    If pt.X < x Then
                        col = c
                        Exit For
                    End If
                Next
            End If
            If row >= 0 AndAlso col >= 0 Then Return 1
            If pt.Y < area.Top AndAlso col >= 0 Then Return 2
            If pt.X < area.Left AndAlso row >= 0 Then Return 3
            Return 0
        End Function

        Private Sub ScrollTo(top As Integer, left As Integer)
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing Then Return
            Dim count As Integer = sheet.RowFilter.VisibleRows().Count
            top = Math.Max(0, Math.Min(top, count - RowsFit()))
            left = Math.Max(0, Math.Min(left, sheet.ColumnCount - 1))
            If top = _topRow AndAlso left = _leftCol Then Return
            StopCellEditing()
            _topRow = top
            _leftCol = left
            UpdateScrollBars()
            Invalidate()
        End Sub

        Private Sub UpdateScrollBars()
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing Then Return
            Dim count As Integer = sheet.RowFilter.VisibleRows().Count
            SetScrollBar(_vbar, Math.Max(0, count - 1), RowsFit(), _topRow)
            SetScrollBar(_hbar, Math.Max(0, sheet.ColumnCount - 1), 1, _leftCol)
        End Sub

        Private Shared Sub SetScrollBar(bar As ScrollBar, maximum As Integer, page As Integer, value As Integer)
            If bar.Maximum <> maximum Then bar.Maximum = maximum
            If bar.LargeChange <> page Then bar.LargeChange = page
            If bar.Value <> value Then bar.Value = Math.Min(value, maximum)
        End Sub

        ''' <summary>The sheet changed: repaint (which keeps the first row and column in range).</summary>
        Friend Sub SheetChanged()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim sheet As SheetView = ActiveSheet
            g.Clear(SystemColors.AppWorkspace)
            If sheet Is Nothing Then Return
            Dim visible As List(Of Integer) = sheet.RowFilter.VisibleRows()
            _topRow = Math.Max(0, Math.Min(_topRow, visible.Count - RowsFit()))
            _leftCol = Math.Max(0, Math.Min(_leftCol, sheet.ColumnCount - 1))
            UpdateScrollBars()
            Dim area As Rectangle = DataArea
            Dim sel As DefaultSheetSelectionModel = sheet.Models.Selection
            Dim rh As Integer = RowHeight
            Dim lastCol As Integer = _leftCol - 1
            Dim right As Integer = area.Left
            While lastCol < sheet.ColumnCount - 1 AndAlso right < area.Right
                lastCol += 1
                right += CInt(sheet.ColumnList(lastCol).Width)
            End While
            Dim lastVi As Integer = Math.Min(visible.Count - 1, _topRow + area.Height \ rh)
            Dim bottom As Integer = area.Top + (lastVi - _topRow + 1) * rh
            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis
            Using gridPen As New Pen(Color.Silver), headerPen As New Pen(SystemColors.ControlDark), selBrush As New SolidBrush(Color.FromArgb(70, SystemColors.Highlight))
                ' Cells.
                g.SetClip(area)
                g.FillRectangle(SystemBrushes.Window, Rectangle.FromLTRB(area.Left, area.Top, right, bottom))
                For vi As Integer = _topRow To lastVi
                    Dim row As Integer = visible(vi)
                    Dim y As Integer = area.Top + (vi - _topRow) * rh
                    Dim x As Integer = area.Left
                    For col As Integer = _leftCol To lastCol
                        Dim w As Integer = CInt(sheet.ColumnList(col).Width)
                        Dim cellRect As New Rectangle(x, y, w, rh)
                        Dim cell As CellData = sheet.Data.GetCell(row, col, False)
                        If cell IsNot Nothing AndAlso Not cell.BackColor.IsEmpty Then
                            Using back As New SolidBrush(cell.BackColor)
                                g.FillRectangle(back, cellRect)
                            End Using
                        End If
                        If sel.Contains(row, col) AndAlso (sel.TopRow <> sel.BottomRow OrElse sel.LeftColumn <> sel.RightColumn) Then g.FillRectangle(selBrush, cellRect)
                        Dim type As BaseCellType = sheet.GetCellType(row, col)
                        If cell IsNot Nothing Then
                            TextRenderer.DrawText(g, cell.Text, Font, Rectangle.Inflate(cellRect, -3, 0), ForeColor,
                                                  flags Or If(type.RightAligned, TextFormatFlags.Right, TextFormatFlags.Left))
                        End If
                        g.DrawLine(gridPen, x + w - 1, y, x + w - 1, y + rh - 1)
                        g.DrawLine(gridPen, x, y + rh - 1, x + w - 1, y + rh - 1)
                        If row = sheet.ActiveRowIndex AndAlso col = sheet.ActiveColumnIndex Then
                            If TypeOf type Is ComboBoxCellType Then DrawArrow(g, New Rectangle(x + w - 16, y + 2, 14, rh - 5), Color.Black)
                            Using activePen As New Pen(Color.Black, 2)
                                g.DrawRectangle(activePen, x + 1, y + 1, w - 3, rh - 3)
                            End Using
                        End If
                        x += w
                    Next
                Next
                ' Column headers, with the filter mark where a user may filter (black when filtered).
                g.SetClip(Rectangle.FromLTRB(area.Left, 0, area.Right, area.Top))
                Dim hx As Integer = area.Left
                For col As Integer = _leftCol To lastCol
                    Dim w As Integer = CInt(sheet.ColumnList(col).Width)
                    Dim headRect As New Rectangle(hx, 0, w, rh)
                    DrawHeader(g, headRect, If(sheet.ColumnList(col).Label, ColumnLetters(col)), col >= sel.LeftColumn AndAlso col <= sel.RightColumn, headerPen)
                    If sheet.ColumnList(col).AllowAutoFilter Then DrawArrow(g, New Rectangle(hx + w - 13, 6, 9, rh - 12), If(sheet.RowFilter.IsFiltered(col), Color.Black, Color.DarkGray))
                    hx += w
                Next
                ' Row headers.
                g.SetClip(Rectangle.FromLTRB(0, area.Top, area.Left, area.Bottom))
                For vi As Integer = _topRow To lastVi
                    Dim row As Integer = visible(vi)
                    DrawHeader(g, New Rectangle(0, area.Top + (vi - _topRow) * rh, area.Left, rh), CStr(row + 1), row >= sel.TopRow AndAlso row <= sel.BottomRow, headerPen)
                Next
                g.ResetClip()
                DrawHeader(g, New Rectangle(0, 0, area.Left, rh), "", False, headerPen)
            End Using
        End Sub

        Private Sub DrawHeader(g As Graphics, rect As Rectangle, text As String, selected As Boolean, pen As Pen)
            If selected Then g.FillRectangle(Brushes.LightSteelBlue, rect) Else g.FillRectangle(SystemBrushes.Control, rect)
            g.DrawRectangle(pen, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
            TextRenderer.DrawText(g, text, Font, rect, SystemColors.ControlText,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix)
        End Sub

        ''' <summary>A small downward triangle centred in rect.</summary>
        Private Shared Sub DrawArrow(g As Graphics, rect As Rectangle, color As Color)
            Dim cx As Integer = rect.X + rect.Width \ 2
            Dim cy As Integer = rect.Y + rect.Height \ 2
            Using brush As New SolidBrush(color)
                g.FillPolygon(brush, New Point() {New Point(cx - 4, cy - 2), New Point(cx + 4, cy - 2), New Point(cx, cy + 2)})
            End Using
        End Sub

        ''' <summary>A, B, ..., Z, AA, AB, ... for column 0, 1, ...</summary>
        Private Shared Function ColumnLetters(col As Integer) As String
            Dim letters As String = ""
            col += 1
            While col > 0
                letters = ChrW(AscW("A"c) + (col - 1) Mod 26) & letters
                col = (col - 1) \ 26
            End While
            Return letters
        End Function

#End Region

#Region "Clipboard events"

        ''' <summary>Raises ClipboardPasting; True when a handler stopped the paste.</summary>
        Friend Function RaiseClipboardPasting() As Boolean
            Dim e As New ClipboardPastingEventArgs()
            RaiseEvent ClipboardPasting(Me, e)
            Return e.Handled
        End Function

        Friend Sub RaiseClipboardPasted()
            RaiseEvent ClipboardPasted(Me, New ClipboardPastedEventArgs())
        End Sub

#End Region

    End Class

    ''' <summary>The editor of text and number cells.</summary>
    Friend Class CellTextBox
        Inherits TextBox

        Private ReadOnly _owner As FpSpread

        Friend Sub New(owner As FpSpread)
            _owner = owner
            BorderStyle = BorderStyle.None
            Visible = False
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Enter, Keys.Tab, Keys.Up, Keys.Down
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>Escape cancels the edit here, before the form's key preview can see it.</summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If keyData <> Keys.Escape Then Return MyBase.ProcessCmdKey(msg, keyData)
            _owner.CancelCellEditing()
            Return True
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            _owner.EditorKeyDown(e)
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            _owner.EditorLostFocus()
        End Sub
    End Class

    ''' <summary>The editor of combo cells.</summary>
    Friend Class CellComboBox
        Inherits ComboBox

        Private ReadOnly _owner As FpSpread

        Friend Sub New(owner As FpSpread)
            _owner = owner
            Visible = False
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Enter, Keys.Tab
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>Escape cancels the edit here, before the form's key preview can see it.</summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If keyData <> Keys.Escape Then Return MyBase.ProcessCmdKey(msg, keyData)
            _owner.CancelCellEditing()
            Return True
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            _owner.EditorKeyDown(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            _owner.EditorSelectionChanged()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            _owner.EditorLostFocus()
        End Sub
    End Class

End Namespace
