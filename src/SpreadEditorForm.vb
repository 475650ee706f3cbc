' Shows a three-column table in a 1000-row spreadsheet grid, lets the user edit it, and saves it
' through DbSelect or to a text file. GridCalculator.ItemTable, laid out as (column, row), carries
' data between the grid and DbSelect on load and save, and is also filled before the print preview
' opens. W_Modify is the unsaved-changes flag. Cell edits, pastes, row inserts and deletes, file
' loads and Button3 set it. Loading in Shown, saving with Button1 and Button2 clear it, and
' FormClosing reads it to decide whether to ask before closing. Shown loads only once, when the
' caller has set Tag to the expected text, and then clears Tag.
Imports System.IO
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model

Friend Class SpreadEditorForm
    ''' <summary>
    ''' Created in SpreadEditorForm_Load and shown by T_Cell_Click on a right-click. Its items call
    ''' the same helpers as the Edit menu items.
    ''' </summary>
    Private ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip

    ''' <summary>
    ''' COL is the last column index, so loops from 0 To COL cover three columns. This matches the
    ''' first dimension (0 to 2) of GridCalculator.ItemTable.
    ''' </summary>
    Const COL As Integer = 2
    ''' <summary>
    ''' Starts as an empty two-dimensional array. ReadMeasureInfo fills it in Button3_Click, and
    ''' only index 1 of its first dimension is read.
    ''' </summary>
    Private measureData(,) As String = New String(-1, -1) {}
    Dim W_Modify As Boolean

    Public Sub New()


        MyBase.New()

        '이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        'InitializeComponent()를 호출한 다음 초기화 코드를 추가하십시오.
        AddHandler Me.Load, AddressOf SpreadEditorForm_Load

    End Sub

    ''' <summary>
    ''' Builds ContextMenuStrip1, the right-click menu T_Cell_Click shows, with the Edit menu's
    ''' commands, and restores the placement saved on close.
    ''' </summary>
    Private Sub SpreadEditorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip()
        ContextMenuStrip1.Items.Add(CutMenuItem.Text, Nothing, AddressOf Context_Cut)
        ContextMenuStrip1.Items.Add(CopyMenuItem.Text, Nothing, AddressOf Context_Copy)
        ContextMenuStrip1.Items.Add(PasteMenuItem.Text, Nothing, AddressOf Context_Paste)
        ContextMenuStrip1.Items.Add(InsertMenuItem.Text, Nothing, AddressOf Context_Insert)
        ContextMenuStrip1.Items.Add(DeleteMenuItem.Text, Nothing, AddressOf Context_Delete)
        ' Uses the same two setting keys that FormClosing writes, so the window state and bounds
        ' saved on the last close are restored here.
        AppSettings.RestoreForm(Me, CStr(StringTable.ReadText5474Length22()), CStr(StringTable.ReadText5208Length16()))
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''' EXIT
    Private Sub SpreadEditorForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing   ' Exit를 할 경우 변화된 양식으로 DB에서 수정

        ' Declining here closes the form without saving. A failed CheckInput inside Button1 leaves
        ' W_Modify set, so the close is cancelled and the edits stay.
        If W_Modify = True Then
            ' Button2 is the default, so pressing Enter answers No and the form closes without
            ' saving.
            Dim result As DialogResult = MessageBox.Show(CStr(StringTable.DecodeTextAt16522Len40()), CStr(StringTable.DecodeTextAt14092Len32()), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = DialogResult.Yes Then
                ' PerformClick runs Button1_Click right away. When validation passes, that handler
                ' clears W_Modify, so e.Cancel ends False and the close goes on.
                Button1.PerformClick()
                e.Cancel = W_Modify
            End If
        End If
        ' This runs even when the close was cancelled above, so the window state is written on
        ' every close attempt.
        AppSettings.SaveSetting(Me.Name, CStr(StringTable.ReadText5474Length22()), Me.WindowState.ToString())

        ' Bounds are saved only in the Normal state, so a maximized or minimized size never
        ' overwrites the restored size.
        If Me.WindowState = FormWindowState.Normal Then
            AppSettings.SaveSetting(Me.Name, CStr(StringTable.ReadText5208Length16()), GetFormBounds(Me))
        End If


    End Sub

    Private Sub SpreadEditorForm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Dim key As Keys = e.KeyCode
        Select Case key
            Case Keys.F1
                AppSettings.ShowHelp()
            Case Keys.Escape
                Me.Close()

        End Select

    End Sub
    Private Sub SpreadEditorForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''  read info
        FpSpread1.SuspendLayout()
        ' Tag acts as a one-shot request from the caller. Any other value leaves the grid as the
        ' designer built it.
        If Me.Tag.ToString() = CStr(StringTable.ReadText8788Length8()) Then
            ' DbSelect is called with 0 here and after a file is opened, and with 1 when Button1
            ' saves.
            Call DbSelect(0, GridCalculator.ItemTable, Nothing)

            ' GridCalculator.ItemTable is laid out as (column, row) because ReDim Preserve can only grow the last
            ' dimension.
            For jj As Integer = 0 To UBound(GridCalculator.ItemTable, 2)
                For ii As Integer = 0 To COL
                    SheetView1.Cells(jj, ii).Text = GridCalculator.ItemTable(ii, jj)
                Next
            Next
            ' Reset after the cells are filled, so a freshly loaded table starts as unmodified
            ' whatever the fill set.
            W_Modify = False

            ' Clearing Tag stops a second pass through this handler from reloading over the user's
            ' edits.
            Me.Tag = ""

        End If

        FpSpread1.ResumeLayout(True)
        ' The cursor is reset whether or not a load happened.
        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default
        Application.DoEvents()
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''' Save
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' When CheckInput fails it has already shown its message and moved to the bad cell, so
        ' nothing is saved and the form stays open.
        If CheckInput() = True Then
            ' Collection stops at the first row whose column 0 is blank, so later rows are not
            ' saved. With a blank first row, GridCalculator.ItemTable stays one row of Nothing values.
            ReDim GridCalculator.ItemTable(COL, 0)
            For ii As Integer = 0 To SheetView1.Rows.Count - 1
                For jj As Integer = 0 To COL
                    If jj = 0 Then
                        If Trim(SheetView1.Cells(ii, jj).Text) = "" Then GoTo ReadDone
                        ' Grows the last dimension to ii before the row is written. After three
                        ' filled rows, UBound(ItemTable, 2) is 2.
                        ReDim Preserve GridCalculator.ItemTable(COL, ii)
                    End If
                    GridCalculator.ItemTable(jj, ii) = Trim(SheetView1.Cells(ii, jj).Text)
                Next
            Next
ReadDone:
            W_Modify = False

            ' The Close that follows raises FormClosing with W_Modify already False, so no prompt
            ' appears.
            DbSelect(1, GridCalculator.ItemTable, Nothing)
            Me.Close()
        End If


    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Clearing the flag first lets FormClosing skip its prompt, so unsaved edits are
        ' discarded.
        W_Modify = False
        ''''''''''''''''''''''close
        Me.Close()
    End Sub
    ''' <summary>
    ''' Refills column 0 with each distinct measureData(1, *) value and blanks every other cell.
    ''' distinctValues uses index 1 to distinctCount, and index 0 is unused.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim jj As Integer
        ' Only index 1 of the first dimension is used. The last dimension grows by one for each
        ' new distinct value.
        Dim distinctValues(3, 0) As String
        Dim distinctCount As Integer
        Dim ii As Integer
        ''''''''''''''''''''''''''''' 행
        distinctCount = 0
        W_Modify = True
        ' W_Modify is set before reading because the grid is about to be overwritten.
        Call ReadMeasureInfo(0, measureData, Nothing)

        ' Example: values X, Y, X give distinctValues(1,1)=X, distinctValues(1,2)=Y and
        ' distinctCount=2, so rows 0 and 1 get X and Y.
        For ii = 0 To UBound(measureData, 2)
            For jj = 1 To distinctCount
                ' This is a linear search over the values found so far, so the cost grows with
                ' rows times distinct values.
                If distinctValues(1, jj) = measureData(1, ii) Then Exit For
            Next jj
            ' When the inner loop runs to the end without a match, jj ends at distinctCount + 1.
            If jj > distinctCount Then
                distinctCount = distinctCount + 1
                ReDim Preserve distinctValues(3, distinctCount)
                distinctValues(1, distinctCount) = measureData(1, ii)
            End If
        Next ii

        ' Writes every row, 0 to Rows.Count - 1. Values past the last row are dropped.
        For ii = 1 To SheetView1.Rows.Count
            For jj = 0 To COL
                ' And evaluates both sides. Only column 0 of the first distinctCount rows gets a
                ' value.
                If ii <= distinctCount And jj = 0 Then
                    SheetView1.Cells(ii - 1, jj).Text = distinctValues(1, ii)
                Else
                    SheetView1.Cells(ii - 1, jj).Text = ""
                End If
            Next
        Next
    End Sub

#Region "SPREAD 관련"

    Private Sub Context_Cut(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The context-menu handlers call the same clipboard and row helpers as the Edit menu
        ' handlers further down.
        FpSpread1.ActiveSheet.ClipboardCut()
    End Sub

    Private Sub Context_Copy(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FpSpread1.ActiveSheet.ClipboardCopy()
    End Sub

    Private Sub Context_Paste(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FpSpread1.ActiveSheet.ClipboardPaste()
    End Sub

    Private Sub Context_Insert(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InsertSelectedRows(SheetView1)
    End Sub

    Private Sub Context_Delete(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RemoveSelectedRows(SheetView1)
    End Sub

    Private Sub InsertSelectedRows(ByVal v_Sheet As FarPoint.Win.Spread.SheetView)
        Dim startRow As Integer
        Dim canInsert As Boolean
        Dim count As Integer
        Dim ii As Integer

        ' The selection can run either way. With anchor 5 and lead 3, startRow is 3 and count is
        ' 3.
        If v_Sheet.Models.Selection.AnchorRow < v_Sheet.Models.Selection.LeadRow Then
            startRow = v_Sheet.Models.Selection.AnchorRow()
            count = v_Sheet.Models.Selection.LeadRow - startRow + 1
        Else
            startRow = v_Sheet.Models.Selection.LeadRow()
            count = v_Sheet.Models.Selection.AnchorRow - startRow + 1
        End If


        For ii = 1 To count
            ' Rows 999 down to 1000 - count are the ones an insert would push off the end. Any
            ' text in column 0 there blocks the insert.
            If Trim(SheetView1.Cells(1000 - ii, 0).Text) <> "" Then
                MessageBox.Show(CStr(StringTable.DecodeTextAt16058Len62()), CStr(StringTable.DecodeTextAt6286Len16()), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                canInsert = False
                Exit For
            Else
                canInsert = True
            End If
        Next
        If canInsert = True Then
            ' After inserting count rows at startRow, the blank rows that were last now sit at
            ' 1000 onward, so removing count rows at 1000 takes out exactly those. Example: with
            ' count 2, rows 998 and 999 move to 1000 and 1001.
            v_Sheet.AddUnboundRows(startRow, count)
            v_Sheet.RemoveRows(1000, count)
        End If
        W_Modify = True
    End Sub

    ''' <summary>
    ''' Mirror of InsertSelectedRows: removes the selected rows, then adds count unbound rows back
    ''' at the sheet's end, so it keeps its 1000 rows.
    ''' </summary>
    Public Sub RemoveSelectedRows(ByVal v_Sheet As FarPoint.Win.Spread.SheetView)
        Dim startRow As Integer
        Dim count As Integer
        ' Same normalisation as in InsertSelectedRows. With anchor 2 and lead 6, rows 2 to 6 are
        ' removed (count 5).
        If v_Sheet.Models.Selection.AnchorRow < v_Sheet.Models.Selection.LeadRow Then
            startRow = v_Sheet.Models.Selection.AnchorRow()
            count = v_Sheet.Models.Selection.LeadRow - startRow + 1
        Else
            startRow = v_Sheet.Models.Selection.LeadRow()
            count = v_Sheet.Models.Selection.AnchorRow - startRow + 1
        End If

        v_Sheet.RemoveRows(startRow, count)
        v_Sheet.AddUnboundRows(v_Sheet.RowCount, count)
        W_Modify = True
    End Sub


#End Region

#Region "SPREAD2  관련"

    ''' <summary>
    ''' These menu handlers duplicate the context-menu handlers so both routes behave alike.
    ''' </summary>
    Private Sub CutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutMenuItem.Click
        FpSpread1.ActiveSheet.ClipboardCut()
    End Sub

    Private Sub CopyMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMenuItem.Click
        FpSpread1.ActiveSheet.ClipboardCopy()
    End Sub

    Private Sub PasteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteMenuItem.Click
        FpSpread1.ActiveSheet.ClipboardPaste()
    End Sub

    Private Sub InsertMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertMenuItem.Click
        InsertSelectedRows(SheetView1)
    End Sub

    Private Sub DeleteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMenuItem.Click
        RemoveSelectedRows(SheetView1)
    End Sub


#End Region

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''' "Open"
    Private Sub LoadFile_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadMenuItem.Click
        Dim Dlg As New System.Windows.Forms.OpenFileDialog()

        ' 다이어로그의 루트를 지정합시다. 
        Dlg.Filter = CStr(StringTable.DecodeTextAt16128Len86())
        Dlg.FileName = ""
        Dlg.DefaultExt = CStr(StringTable.DecodeTextAt3040Len16())
        Dlg.Title = CStr(StringTable.DecodeTextAt18258Len38())
        Dlg.CheckFileExists = True
        Dlg.CheckPathExists = True
        Dlg.DereferenceLinks = True
        Dlg.InitialDirectory = ReportPath

        ' When the dialog is cancelled, only the cursor reset below runs.
        If Dlg.ShowDialog(Me) = DialogResult.OK Then

            Me.Cursor = Cursors.WaitCursor
            FpSpread1.SetCursor(CursorType.Normal, Cursors.WaitCursor)
            System.Windows.Forms.Application.DoEvents()
            '''''''' 자료 읽기
            W_Modify = True
            ' W_Modify is set before the load because the file's contents are not yet saved to the
            ' database.
            Call DbSelect(0, GridCalculator.ItemTable, Trim(Dlg.FileName))

            ' Rows past the loaded table are blanked. With two loaded rows, rows 0 and 1 are
            ' filled and rows 2 to 999 are cleared.
            For ii As Integer = 0 To SheetView1.Rows.Count - 1
                If ii <= UBound(GridCalculator.ItemTable, 2) Then
                    For jj As Integer = 0 To COL
                        SheetView1.Cells(ii, jj).Text = GridCalculator.ItemTable(jj, ii)
                    Next
                Else
                    For jj As Integer = 0 To COL
                        SheetView1.Cells(ii, jj).Text = ""
                    Next
                End If
            Next
        End If

        Me.Cursor = Cursors.Default
        FpSpread1.SetCursor(CursorType.Normal, Cursors.Default)
        System.Windows.Forms.Application.DoEvents()

    End Sub
    Private Sub SaveFile_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMenuItem.Click
        ' [6] 파일로 저장
        Dim textLine As String
        Dim fileNumber As Integer
        Dim file As String

        ' 파일저장용 대화상자를 생성합시다. 
        Dim Dlg As New System.Windows.Forms.SaveFileDialog()

        ' 다이어로그의 루트를 지정합시다. 
        Dlg.Filter = CStr(StringTable.DecodeTextAt15136Len88())
        Dlg.FileName = ""
        Dlg.DefaultExt = CStr(StringTable.DecodeTextAt3040Len16())
        Dlg.Title = CStr(StringTable.DecodeTextAt4048Len10())
        Dlg.RestoreDirectory = True
        Dlg.InitialDirectory = ReportPath

        ' 다이어로그에서 ok 를 클릭했다면~~~ 
        If Dlg.ShowDialog() = DialogResult.OK Then
            ' Validation runs after the file name is chosen. A failure returns before any file is
            ' opened, so an existing file is left as it was.
            If CheckInput() = True Then
                ReDim GridCalculator.ItemTable(COL, 0)
                For ii As Integer = 0 To SheetView1.Rows.Count - 1
                    For jj As Integer = 0 To COL
                        If jj = 0 Then
                            ' Unlike Button1_Click there is no Trim. A column-0 cell holding only
                            ' spaces counts as filled, and the text is written with its spaces.
                            If SheetView1.Cells(ii, jj).Text = "" Then GoTo ReadDone
                            ReDim Preserve GridCalculator.ItemTable(COL, ii)
                        End If
                        GridCalculator.ItemTable(jj, ii) = SheetView1.Cells(ii, jj).Text
                    Next
                Next
ReadDone:

                file = Trim(Dlg.FileName)
                ' FreeFile returns an unused file number. OpenMode.Output creates the file or
                ' overwrites an existing one.
                fileNumber = FreeFile()

                FileOpen(fileNumber, file, OpenMode.Output)

                For row As Integer = 0 To UBound(GridCalculator.ItemTable, 2)
                    textLine = Nothing
                    ' Every field is followed by memoMark, including the last one. Fields a, b, c
                    ' give a line of a, mark, b, mark, c, mark.
                    Dim memoMark As String = CStr(StringTable.ReadText160Length2())
                    For y As Integer = 0 To COL
                        textLine = textLine & GridCalculator.ItemTable(y, row) & memoMark
                    Next
                    ' PrintLine adds the line terminator after textLine.
                    PrintLine(fileNumber, textLine)
                Next

                ' FileClose with no arguments closes every file opened through FileOpen, including
                ' this one.
                FileClose()
            End If
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''' Check  입력
    Private Function CheckInput() As Boolean
        Dim jj As Integer
        Dim str As String = ""
        Dim ii As Integer
        ' Runs two passes. The first looks for a row whose column 0 is blank but which has text in
        ' any column, and the GoTo skips the second pass. The second looks for a filled column 0
        ' with a blank column 1. ii and jj keep the offending row and column so the active cell
        ' can be moved there.
        CheckInput = True

        For ii = 0 To SheetView1.Rows.Count - 1
            If Trim(SheetView1.Cells(ii, 0).Text) = "" Then
                ' Checks every column in the sheet, not just 0 to COL.
                For jj = 0 To SheetView1.ColumnCount - 1
                    If Trim(SheetView1.Cells(ii, jj).Text) <> "" Then
                        ' jj is set to 0 so the highlighted cell is the blank column 0 of that
                        ' row.
                        jj = 0 : str = CStr(StringTable.DecodeTextAt2798Len30())
                        GoTo CheckDone
                    End If
                Next
            End If
        Next

        For ii = 0 To SheetView1.Rows.Count - 1
            If (Trim(SheetView1.Cells(ii, 0).Text)) <> "" AndAlso (Trim(SheetView1.Cells(ii, 1).Text) = "") Then
                jj = 1 : str = CStr(StringTable.DecodeTextAt16310Len38())
                Exit For
            End If
        Next
CheckDone:

        If str <> "" Then
            CheckInput = False
            MessageBox.Show(str, CStr(StringTable.DecodeTextAt16716Len18()), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' When no problem was found this line is not reached, because str stays empty.
            FpSpread1.ActiveSheet.SetActiveCell(ii, jj)
            FpSpread1.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
        End If
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''' Printing
#Region "PRINTING "

    Private Sub Print_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintMenuItem.Click
        Dim PrintF As New PrintPreviewForm()
        ' Set on the shared field before the dialog opens, so it must come before ShowDialog.
        PrintPreviewForm._paperCode = 2
        ' ReDim Preserve runs before the blank check, so the first blank row is included with
        ' Nothing values. Two filled rows give GridCalculator.ItemTable(2, 2).
        ReDim GridCalculator.ItemTable(COL, 0)
        '////반복문을 통해 루프를 돌며 스프레드의 컨텐츠 값을 변수에 넣는다.
        For ii As Integer = 0 To SheetView1.RowCount - 1
            ReDim Preserve GridCalculator.ItemTable(COL, ii)
            ' There is no Trim here, so a column-0 cell holding only spaces does not stop the
            ' loop.
            If SheetView1.Cells(ii, 0).Text = "" Then Exit For  '빈 로우가 있으면 종료한다
            For jj As Integer = 0 To COL   '값을 넣어준다
                GridCalculator.ItemTable(jj, ii) = SheetView1.Cells(ii, jj).Text
            Next
        Next
        ' ShowDialog blocks until the preview closes, and Dispose then releases it.
        PrintF.ShowDialog()
        PrintF.Dispose()

    End Sub

#End Region

    Private Sub T_Cell_Pasted(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles FpSpread1.ClipboardPasted
        W_Modify = True
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''' Right Click menu
    Private Sub T_Cell_Click(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FpSpread1.CellClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' e.X and e.Y are relative to FpSpread1, so the menu appears at the click point.
            ContextMenuStrip1.Show(FpSpread1, e.X, e.Y)
        End If
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub T_Cell_Paste(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles FpSpread1.ClipboardPasting
        ' While a cell editor is open, marking the paste as handled stops the sheet-level paste,
        ' leaving the paste to the editor.
        If FpSpread1.EditMode = True Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

#Region "KeyDOWN"
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''' key - spread 1

    Private Sub T_CellKey(ByVal sender As Object, ByVal e As KeyEventArgs) Handles FpSpread1.KeyDown
        Dim key As Keys = e.KeyCode

        Select Case key
            Case Keys.F2
                ' Turning replace mode off makes F2 start editing with the existing text kept. It
                ' is turned back on so that typing to start an edit still replaces the text.
                FpSpread1.EditModeReplace = False
                FpSpread1.StartCellEditing(e, False)
                FpSpread1.EditModeReplace = True
            Case Keys.Escape
                ' Escape inside the editor cancels the edit and discards what was typed.
                If FpSpread1.EditMode = True Then FpSpread1.CancelCellEditing()
        End Select

    End Sub

    Private Sub T_EditKeyDOWN(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.EditModeOn
        ' While a cell is being edited, key presses go to the editing control. Hooking T_CellKey
        ' to it keeps F2 and Escape working there.
        AddHandler FpSpread1.EditingControl.KeyDown, New KeyEventHandler(AddressOf T_CellKey)
    End Sub

    Private Sub T_EditKeyDOWN_OFF(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.EditModeOff
        ' The handler is removed using a new delegate for the same method. It still matches
        ' because delegates compare by target and method, so handlers do not pile up across edits.
        RemoveHandler FpSpread1.EditingControl.KeyDown, New KeyEventHandler(AddressOf T_CellKey)
    End Sub

#End Region
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''' content change
    Private Sub SheetView1_ChangeContent(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles SheetView1.CellChanged

        ' Fires on any cell change, and this is what triggers the save prompt in FormClosing.
        W_Modify = True	   '   CHANGED 체크
    End Sub
End Class
