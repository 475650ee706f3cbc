Imports Microsoft.Win32


Partial Friend Class MainForm7
    Dim GridContextMenu As ContextMenuStrip
    Dim comb As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
    Dim combIP As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
    Dim Arr_Item() As String
    Dim iMaxYCnt As Integer
    Dim ARR_RATE(,) As String
    Dim Modified As Boolean
    Const SET_DEF_SPR As Integer = 5
    ''' <summary>
    ''' Empty two-dimensional array with zero elements rather than Nothing.
    ''' </summary>
    Dim fpspd(0 To -1, 0 To -1) As String

    Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' These events are wired here, so a Handles clause on the same handler would run it twice.
        AddHandler Me.Shown, AddressOf MainForm7_Shown
        AddHandler Me.Load, AddressOf MainForm7_Load
        AddHandler SpreadView.CellClick, AddressOf SpreadView_CellClick
        AddHandler SpreadView.EditModeOff, AddressOf SpreadView_EditModeOff
        AddHandler SpreadView.EditModeOn, AddressOf SpreadView_EditModeOn
        AddHandler SpreadView.KeyDown, AddressOf SpreadView_KeyDown
        AddHandler SpreadView.ClipboardPasting, AddressOf SpreadView_ClipboardPasting
        AddHandler SpreadView.ComboSelChange, AddressOf SpreadView_ComboSelChange
        AddHandler Button1.Click, AddressOf Button1_Click
        AddHandler Button2.Click, AddressOf Button2_Click
        AddHandler ReadMenuItem.Click, AddressOf ReadMenuItem_Click
        AddHandler SaveMenuItem.Click, AddressOf SaveMenuItem_Click
        AddHandler PrintMenuItem.Click, AddressOf PrintMenuItem_Click
        AddHandler CutMenuItem.Click, AddressOf CutMenuItem_Click
        AddHandler CopyMenuItem.Click, AddressOf CopyMenuItem_Click
        AddHandler PasteMenuItem.Click, AddressOf PasteMenuItem_Click
        AddHandler InsertMenuItem.Click, AddressOf InsertMenuItem_Click
        AddHandler DeleteMenuItem.Click, AddressOf DeleteMenuItem_Click

    End Sub

    Private Sub MainForm7_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        AppSettings.RestoreForm(Me, StringTable.ReadText5474Length22(), StringTable.ReadText5208Length16())
        ' The two limit columns (rates 0 and 1) offer the values already in them and take any
        ' other typed in.
        comb.Editable = True
        combIP.Editable = True
        comb.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Item
        combIP.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Item
        SheetView.Columns(1).CellType = comb
        SheetView.Columns(2).CellType = combIP
        ' The right-click menu runs the Edit menu's commands.
        GridContextMenu = ContextMenuStrip1
        GridContextMenu.Items.Add(CutMenuItem.Text, Nothing, AddressOf CutMenuItem_Click)
        GridContextMenu.Items.Add(CopyMenuItem.Text, Nothing, AddressOf CopyMenuItem_Click)
        GridContextMenu.Items.Add(PasteMenuItem.Text, Nothing, AddressOf PasteMenuItem_Click)
        GridContextMenu.Items.Add(InsertMenuItem.Text, Nothing, AddressOf InsertMenuItem_Click)
        GridContextMenu.Items.Add(DeleteMenuItem.Text, Nothing, AddressOf DeleteMenuItem_Click)
    End Sub

    Private Sub MainForm7_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        SpreadView.SuspendLayout()
        iMaxYCnt = GridCalculator.ReadMasterList(Arr_Item, ARR_RATE)
        ListToTable(iMaxYCnt - 1)
        ShowTable()
        ' Reset after filling so the load itself does not count as an edit.
        Modified = False
        SpreadView.ResumeLayout(True)
        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Takes every grid row with a name into Arr_Item(1 to iMaxYCnt) and its other columns into
    ''' ARR_RATE(0 to ColumnCount - 2, entry).
    ''' </summary>
    Private Sub TakeList()
        Dim ii As Integer
        Dim jj As Integer
        ReDim Arr_Item(0)
        ReDim ARR_RATE(SheetView.ColumnCount - 2, 0)
        iMaxYCnt = 0
        For ii = 0 To SheetView.RowCount - 1
            If Trim(SheetView.Cells(ii, 0).Text) <> "" Then
                iMaxYCnt = iMaxYCnt + 1
                ReDim Preserve Arr_Item(iMaxYCnt)
                ReDim Preserve ARR_RATE(SheetView.ColumnCount - 2, iMaxYCnt)
                Arr_Item(iMaxYCnt) = Trim(SheetView.Cells(ii, 0).Text)
                For jj = 1 To SheetView.ColumnCount - 1
                    ARR_RATE(jj - 1, iMaxYCnt) = Trim(SheetView.Cells(ii, jj).Text)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lays the list out in fpspd(column, row) from row 0, column 0 the name and the rates after
    ''' it, up to lastRow; rows past the list stay empty.
    ''' </summary>
    Private Sub ListToTable(ByVal lastRow As Integer)
        Dim ii As Integer
        Dim jj As Integer
        ReDim fpspd(SheetView.ColumnCount - 1, lastRow)
        For ii = 1 To iMaxYCnt
            fpspd(0, ii - 1) = Arr_Item(ii)
            For jj = 1 To Math.Min(SheetView.ColumnCount - 1, UBound(ARR_RATE, 1) + 1)
                fpspd(jj, ii - 1) = ARR_RATE(jj - 1, ii)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Shows fpspd in the grid and clears the rows below it; the limit combos then offer its values.
    ''' </summary>
    Private Sub ShowTable()
        Dim ii As Integer
        Dim jj As Integer
        For ii = 0 To SheetView.RowCount - 1
            For jj = 0 To SheetView.ColumnCount - 1
                If ii <= UBound(fpspd, 2) Then
                    SheetView.Cells(ii, jj).Text = fpspd(jj, ii)
                Else
                    SheetView.Cells(ii, jj).Text = ""
                End If
            Next
        Next
        comb.Items = TableValues(1)
        combIP.Items = TableValues(2)
    End Sub

    ''' <summary>
    ''' The values in column col of fpspd, each once: the choices of that column's combo.
    ''' </summary>
    Private Function TableValues(ByVal col As Integer) As String()
        Dim values As New List(Of String)
        For ii As Integer = 0 To UBound(fpspd, 2)
            If fpspd(col, ii) <> "" AndAlso Not values.Contains(fpspd(col, ii)) Then values.Add(fpspd(col, ii))
        Next
        Return values.ToArray()
    End Function

    ''' <summary>
    ''' Saves the grid as the master list.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        TakeList()
        GridCalculator.WriteMasterList(Arr_Item, ARR_RATE, iMaxYCnt)
        Modified = False
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every way of closing asks first while there are unsaved edits; Yes saves them.
    ''' </summary>
    Private Sub MainForm7_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Modified Then
            If MessageBox.Show(CStr(StringTable.DecodeTextAt16522Len40()), CStr(StringTable.DecodeTextAt14092Len32()), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Button1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads a list file written by SaveMenuItem into the grid; it counts as an edit.
    ''' </summary>
    Private Sub ReadMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            ListFileIO(0, fpspd, OpenFileDialog1.FileName, SheetView.ColumnCount - 1)
            ShowTable()
        End If
    End Sub

    ''' <summary>
    ''' Writes the list to a file the user picks, one line an entry (ListFile's format).
    ''' </summary>
    Private Sub SaveMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            TakeList()
            ListToTable(iMaxYCnt - 1)
            ListFileIO(1, fpspd, SaveFileDialog1.FileName, SheetView.ColumnCount - 1)
        End If
    End Sub

    ''' <summary>
    ''' Prints the list on the five-column list (paper code 5), one column a grid column. The
    ''' table ends with one blank row, where the report stops.
    ''' </summary>
    Private Sub PrintMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PrintPreviewForm._paperCode = 5
        Dim frm As New PrintPreviewForm
        TakeList()
        ListToTable(iMaxYCnt)
        GridCalculator.ItemTable = fpspd
        frm.ShowDialog()
        frm.Dispose()
    End Sub


    'ESC KEY 기능 **************************************************************************
    Private Sub MainForm7_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        AppSettings.SaveSetting(Me.Name, StringTable.ReadText5474Length22(), Me.WindowState.ToString())
        ' The position is saved only in the Normal state, so a maximized or minimized window does
        ' not overwrite the stored restore bounds.
        If Me.WindowState = FormWindowState.Normal Then AppSettings.SaveSetting(Me.Name, StringTable.ReadText5208Length16(), AppSettings.GetFormBounds(Me))
    End Sub


    Private Sub Form_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            Call AppSettings.ShowHelp()
        ElseIf KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub


    '***********************************************************************************

    Public Sub ReplaceSelectedRows(ByVal sheet As FarPoint.Win.Spread.SheetView)
        Dim startRow As Integer
        Dim count As Integer

        ' Anchor and lead can be in either order, so start at the smaller one and count both ends:
        ' anchor 7, lead 3 gives start 3, count 5.
        If sheet.Models.Selection.AnchorRow < sheet.Models.Selection.LeadRow Then
            startRow = sheet.Models.Selection.AnchorRow
            count = sheet.Models.Selection.LeadRow - startRow + 1
        Else
            startRow = sheet.Models.Selection.LeadRow
            count = sheet.Models.Selection.AnchorRow - startRow + 1
        End If
        sheet.RemoveRows(startRow, count)
        ' Adds as many blank rows at the sheet's end as were removed, so the sheet keeps its row count.
        sheet.AddUnboundRows(sheet.RowCount, count)
        ' Counts as an edit, the same as a paste or cell change.
        Modified = True
    End Sub

    ''' <summary>
    ''' Inserts as many blank rows at the selection as are selected and drops as many from the
    ''' bottom, so the sheet keeps its 1000 rows.
    ''' </summary>
    Private Sub InsertSelectedRows(ByVal sheet As FarPoint.Win.Spread.SheetView)
        Dim startRow As Integer = Math.Min(sheet.Models.Selection.AnchorRow, sheet.Models.Selection.LeadRow)
        Dim count As Integer = Math.Abs(sheet.Models.Selection.AnchorRow - sheet.Models.Selection.LeadRow) + 1
        sheet.AddUnboundRows(startRow, count)
        sheet.RemoveRows(1000, count)
        Modified = True
    End Sub

    Private Sub CutMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SpreadView.ActiveSheet.ClipboardCut()
    End Sub

    Private Sub CopyMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SpreadView.ActiveSheet.ClipboardCopy()
    End Sub

    Private Sub PasteMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SpreadView.ActiveSheet.ClipboardPaste()
    End Sub

    Private Sub InsertMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        InsertSelectedRows(SheetView)
    End Sub

    Private Sub DeleteMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ReplaceSelectedRows(SheetView)
    End Sub

    Private Sub SpreadView_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        If e.Button = MouseButtons.Right Then
            GridContextMenu.Show(SpreadView, e.X, e.Y)
        End If
    End Sub

    Private Sub SpreadView_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Select Case e.KeyCode
            ' F2 edits keeping the cell's text; typing into a cell not being edited replaces it.
            Case Keys.F2
                SpreadView.EditModeReplace = False
                SpreadView.StartCellEditing(e, False)
                SpreadView.EditModeReplace = True
        End Select
    End Sub

    Private Sub SpreadView_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Lets F2 reach SpreadView_KeyDown while the editing control has focus; the editor itself
        ' takes Escape and cancels the edit.
        AddHandler SpreadView.EditingControl.KeyDown, AddressOf SpreadView_KeyDown
    End Sub

    Private Sub SpreadView_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler SpreadView.EditingControl.KeyDown, AddressOf SpreadView_KeyDown
    End Sub

    Private Sub SpreadView_ClipboardPasting(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastingEventArgs)
        ' While a cell is being edited, the paste goes to the editor and not to the sheet.
        e.Handled = SpreadView.EditMode
    End Sub

    Private Sub SpreadView_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        Modified = True
    End Sub



    Private Sub SpreadView_ClipboardPasted(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles SpreadView.ClipboardPasted
        Modified = True
    End Sub


    Private Sub SheetView_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles SheetView.CellChanged
        Modified = True
    End Sub



End Class
