' Loads device records from a table file into a five-column spread sheet, lets the user edit,
' insert, delete, sort and check them, and writes them back through GridCalculator before handing
' control to another form. Shown fills the sheet from APODBOR (records 1 to Fa1) and colours each
' row by the status CalculateCable returns. CollectRows, or CollectFilteredRows in debug mode,
' rebuilds APODBOR from the sheet before each write, and MyCheck validates the rows first on the
' checked save paths. The buttons set okSaved, cleanupOpened or debugSaved before calling Close,
' and FormClosing reads these flags to pick the next form. RowsChanged gathers every edit and is
' ORed into AppSettings.DataChanged after a write.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
''' <summary>
''' Grid editor for the device rows. Column 1 must match an entry of MasterListNames, and columns 2
''' to 4 must hold positive numbers.
''' </summary>
Friend Class SpreadsheetForm
    ''' <summary>
    ''' Set True for the whole save and modal dialog in ThirdButton_Click and reset on both of its
    ''' exits. Being Shared, it can be read without a form instance.
    ''' </summary>
    Friend Shared _isBusy As Boolean

    ''' <summary>
    ''' Kept so FirstButton reuses one CleanupForm until it is disposed.
    ''' </summary>
    Dim frmCleanup As CleanupForm
    ''' <summary>
    ''' The MainForm5 shown after this form. SecondButton and FormClosing reuse it and recreate it
    ''' only when it is Nothing or disposed.
    ''' </summary>
    Dim entryForm As MainForm5
    ''' <summary>
    ''' Set only by SecondButton, after the rows pass MyCheck and are written. FormClosing tests it
    ''' before any other flag.
    ''' </summary>
    Private okSaved As Boolean
    Dim cleanupOpened As Boolean
    ''' <summary>
    ''' Re-entry guard for MainSpread_LeaveCell, which recolours only while this is True. It starts
    ''' False and becomes True at the end of Shown's load branch, so recolouring waits until loading
    ''' has finished.
    ''' </summary>
    Dim ComboChanged As Boolean
    ''' <summary>
    ''' Assigned to column 1 in OnFormLoad, with the master list names as its items.
    ''' </summary>
    Dim NameCellType As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
    Dim AllIDs(-1, -1) As String
    ''' <summary>
    ''' Filled by ReadMasterList together with MasterListNames.
    ''' </summary>
    Dim MasterListRates(-1, -1) As String
    ''' <summary>
    ''' Set by any insert, delete, sort or cell change, and merged into AppSettings.DataChanged when the
    ''' rows are handed on.
    ''' </summary>
    Dim RowsChanged As Boolean
    ''' <summary>
    ''' These arrays and the A-prefixed fields below serve as the shared argument list for every
    ''' CalculateCable call on this form. Each call reuses the same variables, and this form reads
    ''' back only the colour code.
    ''' </summary>
    Dim K05 As Single()
    Dim K0495 As Single()
    Dim K15 As Single()
    Dim K30 As Single()
    Dim KG As String()
    Dim ANameKorpus As String
    Dim AFID As String
    Dim AFQuerryKorpus As String
    Dim ASerieKorpus As String
    Dim ANativeKorpus As String
    Dim Aag_angleVariedText As String
    Dim AIDRecordKorpus As Integer
    Dim ZamenaKorpus As String
    Dim AisRodFind(-1) As String
    Dim ARazvertkaText As Single
    Dim ARazm1 As Single
    Dim ARazmVText As String
    Dim ARazm2 As Single
    Dim Aag_angleVaried As Single
    Dim AaOneLengthVaried As Integer
    Dim AaOneLength1Varied As String
    Dim AiTab As Integer
    Dim criticalSolderBack As Single
    ''' <summary>
    ''' Number of records in APODBOR(1..Fa1). It is set by the TableFileIO read and recounted by
    ''' CollectRows and CollectFilteredRows.
    ''' </summary>
    Dim Fa1 As Integer
    ''' <summary>
    ''' One-based record array. Slot 0 is left unused, so record n sits at APODBOR(n) and in sheet
    ''' row n - 1.
    ''' </summary>
    Dim APODBOR() As GridCalculator.GridRow
    Dim MasterListNames() As String
    ''' <summary>
    ''' Count of names in MasterListNames(1..MasterListCount). MyCheck searches only that range.
    ''' </summary>
    Dim MasterListCount As Integer
    Dim Fa3 As Integer
    ''' <summary>
    ''' Opened from FormClosing in debug mode after FirstButton's filtered save.
    ''' </summary>
    Dim frmMenu As MainForm3
    ''' <summary>
    ''' Opened from FormClosing in debug mode when no filtered save happened.
    ''' </summary>
    Dim frmMain As MainForm
    ''' <summary>
    ''' Set by FirstButton in debug mode after a successful filtered write. FormClosing uses it to
    ''' choose MainForm3 over MainForm.
    ''' </summary>
    Dim debugSaved As Boolean
    Friend Shared _hasFilter As Boolean
    ''' <summary>
    ''' Sheet row indexes that pass the current filters, captured by CollectFilteredRows.
    ''' </summary>
    Friend Shared _filteredRows() As Integer
    Friend Shared CRPrintFiltered As ArrayList
    ''' <summary>
    ''' Once set by CollectFilteredRows, it stays True for the life of the form.
    ''' </summary>
    Dim FilterApplied As Boolean

    Public Sub New()
        InitializeComponent()
        ' Load and the print menu item are wired here, not through Handles. PrintMenuItem then
        ' reuses FourthButton's print logic.
        AddHandler Me.Load, AddressOf OnFormLoad
        AddHandler PrintMenuItem.Click, AddressOf PrintMenuItem_Click
    End Sub

    ''' <summary>
    ''' Fills MasterListNames(1..MasterListCount) from the master list, offers its names in column 1
    ''' and restores the window.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        ' MasterListCount is the value that ReadMasterList returns. The names and rates come back
        ' through the ByRef arrays.
        MasterListCount = GridCalculator.ReadMasterList(MasterListNames, MasterListRates)
        ' The combo takes the names without the empty slot 0; other text may still be typed.
        Dim Names(MasterListCount - 1) As String
        ' With a count of 0, Names has an upper bound of -1, so it is an empty array and the copy
        ' is skipped. With 3 names, MasterListNames(1..3) become Names(0..2).
        If MasterListCount > 0 Then
            Array.Copy(MasterListNames, 1, Names, 0, MasterListCount)
        End If
        NameCellType.Items = Names
        ' Typed text outside the list is accepted in the cell. MyCheck rejects it before a checked
        ' save.
        NameCellType.Editable = True
        SheetView.Columns(1).CellType = NameCellType
        ' The same two keys that FormClosed writes are used here, so the window returns to its
        ' last state and bounds.
        AppSettings.RestoreForm(Me, StringTable.ReadText5474Length22(), StringTable.ReadText5208Length16())
    End Sub

    Private Sub SpreadsheetForm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        AppSettings.SaveSetting(Me.Name, StringTable.ReadText5474Length22(), Me.WindowState.ToString())
        ' Bounds are stored only in the Normal state, so a maximised or minimised size never
        ' replaces the saved normal size.
        If Me.WindowState = FormWindowState.Normal Then
            AppSettings.SaveSetting(Me.Name, StringTable.ReadText5208Length16(), AppSettings.GetFormBounds(Me))
        End If
    End Sub

    ''' <summary>
    ''' Chooses which form to show as this one closes. No form is shown after FirstButton outside
    ''' debug mode (cleanupOpened). In debug mode it is MainForm3 or MainForm, depending on
    ''' debugSaved. Otherwise it is MainForm5, reusing the existing instance unless it has been
    ''' disposed.
    ''' </summary>
    Private Sub SpreadsheetForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The branches are tested in order, so okSaved wins over cleanupOpened and over debug
        ' mode.
        If okSaved = True Then
            If entryForm Is Nothing Then
                entryForm = New MainForm5
            ElseIf entryForm.IsDisposed Then
                entryForm = New MainForm5
            End If
            entryForm.Show()

        ElseIf cleanupOpened Then
            ' The CleanupForm that FirstButton already showed is left as the only form to follow.
            Exit Sub
        ElseIf MainForm._debugMode = True Then 'для теста второй формы
            If debugSaved = True Then
                frmMenu = New MainForm3
                frmMenu.Show()
            Else
                frmMain = New MainForm
                frmMain.Show()
            End If
        Else
            ' Reached on a plain close outside debug mode, such as the window's close box, and on
            ' SecondButton's "Yes" path, where the same entryForm instance is shown again.
            If entryForm Is Nothing Then
                entryForm = New MainForm5
            ElseIf entryForm.IsDisposed Then
                entryForm = New MainForm5
            End If
            entryForm.Show()
        End If
    End Sub

    Private Sub SpreadsheetForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown 'событие при открытии формы
        ' The wait cursor and the suspended layout cover the whole load, and they are restored
        ' after the If block whether or not loading ran.
        Me.Cursor = Cursors.WaitCursor
        MainSpread.SuspendLayout()
        Dim iCol As Integer
        Dim nColor As Integer
        ' Loading runs only when the caller has set Tag to this value. Tag is cleared at the end
        ' of the branch, including on a file error.
        If Me.Tag.ToString() = StringTable.ReadText8788Length8() Then
            ComboChanged = False
            Dim iRow As Integer
            Dim i As Integer
            ' Mode 0 is the call whose results fill the grid below. Every save path uses mode 1.
            GridCalculator.TableFileIO(0, Fa1, APODBOR, StringTable.TextAt13354Len8())
            ' On a file error the flags are reset and a warning is shown. The loop below still
            ' runs over whatever Fa1 and APODBOR then hold.
            If GridCalculator.FileErrorFlg Then
                ComboChanged = True
                RowsChanged = False
                Me.Tag = ""
                MessageBox.Show(StringTable.TextAt17246Len86(), StringTable.TextAt4266Len32(),
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Record iRow goes to sheet row iRow - 1, so record 1 fills row 0 and record Fa1 fills
            ' row Fa1 - 1.
            For iRow = 1 To Fa1
                For iCol = 0 To SheetView.ColumnCount - 1
                    Select Case iCol
                        Case 0
                            SheetView.Cells(iRow - 1, iCol).Text = Trim(APODBOR(iRow).Code)
                        Case 1
                            SheetView.Cells(iRow - 1, iCol).Text = APODBOR(iRow).Name
                        Case 2
                            SheetView.Cells(iRow - 1, iCol).Text = CStr(APODBOR(iRow).Value)
                        Case 3
                            SheetView.Cells(iRow - 1, iCol).Text = CStr(APODBOR(iRow).Value2)
                        Case 4
                            SheetView.Cells(iRow - 1, iCol).Text = CStr(CInt(APODBOR(iRow).Count))
                    End Select
                Next
                ' CalculateCable returns the row's colour code in nColor. -1 paints the five cells
                ' red and 2 paints them green. Code 1 leaves the colour unchanged.
                GridCalculator.CalculateCable(nColor, APODBOR(iRow).Value, APODBOR(iRow).Value2, Trim(APODBOR(iRow).Name), AisRodFind, K05, K0495,
                                  ARazvertkaText, K15, K30, KG, criticalSolderBack, ARazm1, ARazmVText, ARazm2, Aag_angleVaried)
                ' A code of 0 skips the row here, so its cells keep whatever colour they had.
                If nColor <> 0 Then
                    For i = 0 To 4
                        Select Case nColor
                            Case 1
                            Case 0
                                MainSpread.ActiveSheet.Cells(iRow - 1, i).ResetBackColor()
                            Case -1
                                MainSpread.ActiveSheet.Cells(iRow - 1, i).BackColor = Color.Red
                            Case 2
                                MainSpread.ActiveSheet.Cells(iRow - 1, i).BackColor = Color.Green
                        End Select
                    Next
                End If
            Next
            ' In debug mode the sheet is cut to exactly the loaded records. Otherwise it keeps its
            ' full row count, leaving blank rows for new entries.
            If MainForm._debugMode Then
                SheetView.RowCount = Fa1
            End If
            ComboChanged = True
            RowsChanged = False
            Me.Tag = ""
        End If
        MainSpread.ResumeLayout(True)
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Cursor.Current = Cursors.Default
        ' DoEvents lets the sheet repaint with the loaded rows before the user starts working.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A result of -1 from LastWriteResult aborts and keeps this form open. cleanupOpened is set
    ''' before Close, so FormClosing opens no other form.
    ''' </summary>
    Private Sub FirstButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstButton.Click 'записать в базу
        Dim writeResult As Integer
        Dim frmLineup As MainForm4
        ' The debug path skips MyCheck and writes only the rows that pass the active filter.
        If MainForm._debugMode = True Then
            ' With no filter set, APODBOR and Fa1 keep their earlier contents, which is the set
            ' loaded in Shown.
            CollectFilteredRows()
            GridCalculator.FilterTableFileIO(1, Fa1, APODBOR, StringTable.TextAt13354Len8())
            writeResult = GridCalculator.LastWriteResult()
            If writeResult = -1 Then
                Exit Sub
            End If
            ' The table update and the MainForm4 dialog run only after the write has not returned
            ' -1.
            GridCalculator.FilterTableUpdate()
            frmLineup = New MainForm4
            frmLineup.ShowDialog()
            frmLineup.Dispose()
            ' This makes FormClosing open MainForm3 instead of MainForm.
            debugSaved = True
            Me.Close()
        Else
            ' MyCheck(0) reports the first invalid row itself and moves the active cell there.
            ' This path then simply returns.
            If MyCheck(0) = True Then
                CollectRows()

                GridCalculator.TableFileIO(1, Fa1, APODBOR, StringTable.TextAt13354Len8())
                writeResult = GridCalculator.LastWriteResult()
                If writeResult = -1 Then
                    Exit Sub
                End If
                ' DataChanged is never cleared here; it can only gain RowsChanged.
                AppSettings.DataChanged = AppSettings.DataChanged Or RowsChanged

                ' The CleanupForm is reused unless it has been disposed, and it is shown before
                ' Close so it outlives this form.
                If frmCleanup Is Nothing Then
                    frmCleanup = New CleanupForm
                ElseIf frmCleanup.IsDisposed Then
                    frmCleanup = New CleanupForm
                End If
                frmCleanup.Show()
                cleanupOpened = True
                Me.Close()
            Else
                Exit Sub
            End If
        End If

    End Sub

    Private Sub SecondButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondButton.Click 'кнопка ОК -
        '      записать таблицу в базу (все новые и измененные строки)
        If MainForm._debugMode = True Then
            Me.Close()
        Else
            ' The silent check (mode 1) decides whether to ask. Incomplete rows trigger a Yes/No
            ' warning, and No is the default button.
            If Not MyCheck(1) Then 'выдает сообщение если не заполнена случайно строка в таблице
                If MessageBox.Show(StringTable.TextAt10734Len58(), StringTable.DecodeTextAt10976Len30(),
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) =
                                    Windows.Forms.DialogResult.Yes Then
                    ' On Yes, the form closes without saving. okSaved stays False, so
                    ' FormClosing's last branch runs as well and shows the same entryForm instance
                    ' again.
                    If entryForm Is Nothing Then
                        entryForm = New MainForm5
                    ElseIf entryForm.IsDisposed Then
                        entryForm = New MainForm5
                    End If
                    entryForm.Show()
                    Me.Close()
                Else
                    ' On No, the check is repeated in mode 0 to show the specific message and jump
                    ' to the faulty cell. The form stays open.
                    MyCheck(0)
                End If
            Else
                CollectRows()
                ' The rows have passed MyCheck at this point, so only validated records are
                ' written.
                GridCalculator.TableFileIO(1, Fa1, APODBOR, StringTable.TextAt13354Len8())
                AppSettings.DataChanged = AppSettings.DataChanged Or RowsChanged

                ' okSaved makes FormClosing show MainForm5.
                okSaved = True
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' No MyCheck runs on this path, so the rows are written unvalidated before MainForm6 opens.
    ''' </summary>
    Private Sub ThirdButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThirdButton.Click

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        _isBusy = True
        ' CollectRows must run first, because the next call receives the APODBOR and Fa1 it
        ' rebuilds.
        CollectRows()

        Dim writeResult As Integer
        Dim editorForm As MainForm6

        Call GridCalculator.TableFileIO(1, Fa1, APODBOR, StringTable.TextAt13354Len8())
        writeResult = GridCalculator.LastWriteResult()
        ' DataChanged is merged before the result test, so even a write that returns -1 can mark
        ' the data as changed.
        AppSettings.DataChanged = AppSettings.DataChanged Or RowsChanged
        If writeResult = -1 Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            _isBusy = False
            Exit Sub
        End If

        ' MainForm6 is shown as a modal dialog outside the taskbar. Both forms show the wait
        ' cursor until the dialog closes.
        editorForm = New MainForm6
        editorForm.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        editorForm.ShowInTaskbar = False
        ' DoEvents lets the cursor changes paint before the modal loop starts.
        Application.DoEvents()
        editorForm.ShowDialog()
        editorForm.Dispose()
        Me.Cursor = Cursors.Default
        _isBusy = False
    End Sub

    ''' <summary>
    ''' GridCalculator.ItemTable holds columns in the first dimension and rows in the second, because ReDim
    ''' Preserve can resize only the last dimension.
    ''' </summary>
    Private Sub FourthButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FourthButton.Click
        ' The shared paper code is set before either preview form is shown.
        PrintPreviewForm._paperCode = 5
        Dim filteredRows() As Integer = Nothing
        Dim CRPrint As PrintPreviewForm
        CRPrint = New PrintPreviewForm
        ' Resetting to one column of five clears rows left over from an earlier print.
        ReDim GridCalculator.ItemTable(4, 0)
        ' Only MainSpread_AutoFilteredColumn updates _hasFilter, and only in debug mode. Otherwise it
        ' keeps its earlier value.
        If _hasFilter Then
            ' With FirstButton disabled, the filtered print gets a single blank row.
            If FirstButton.Enabled Then
                ' Each filtered sheet row becomes the next ItemTable column. Filtered rows {2, 5}
                ' become ItemTable(j, 0) from row 2 and ItemTable(j, 1) from row 5. An empty
                ' result leaves ItemTable(4, 0) blank.
                filteredRows = SheetView.RowFilter.GetIntersectedFilteredInRows()
                For i = 0 To filteredRows.Count - 1
                    ReDim Preserve GridCalculator.ItemTable(4, i)
                    For j = 0 To 4
                        GridCalculator.ItemTable(j, i) = SheetView.Cells(filteredRows(i), j).Text
                    Next
                Next
            Else
                ReDim Preserve GridCalculator.ItemTable(4, 0)
            End If
            ' The filtered branch shows this CRPrint instance, and the unfiltered branch shows the
            ' form's default instance. CRPrint is disposed in both cases.
            CRPrint.ShowDialog()
        Else 'UnFiltered
            ' The array grows before the emptiness test, so it ends with one blank row when an
            ' empty column 0 is met. For example, 3 filled rows followed by a blank row give ItemTable(4,
            ' 3). If every row is filled, no blank row is added.
            For i = 0 To SheetView.RowCount - 1
                ReDim Preserve GridCalculator.ItemTable(4, i)
                If SheetView.Cells(i, 0).Text = "" Then
                    Exit For
                Else
                    For j = 0 To 4
                        GridCalculator.ItemTable(j, i) = SheetView.Cells(i, j).Text
                    Next
                End If
            Next
            My.Forms.PrintPreviewForm.ShowDialog()
        End If
        CRPrint.Dispose()
    End Sub

    Private Sub PrintMenuItem_Click(sender As System.Object, e As System.EventArgs)
        FourthButton_Click(sender, e)
    End Sub

    Private Sub CutToolStripButton_Click(sender As System.Object, e As System.EventArgs)
        MainSpread.ActiveSheet.ClipboardCut()
    End Sub
    Private Sub CopyToolStripButton_Click(sender As System.Object, e As System.EventArgs)
        MainSpread.ActiveSheet.ClipboardCopy()
    End Sub
    Private Sub PasteToolStripButton_Click(sender As System.Object, e As System.EventArgs)
        MainSpread.ActiveSheet.ClipboardPaste()
    End Sub

    Private Sub InsertToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Insert_rows(Me.SheetView)
    End Sub
    Private Sub DeleteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Delete_Rows(Me.SheetView)
    End Sub

    ''' <summary>
    ''' Inserts as many blank rows as the selection spans and then drops the same number from the
    ''' bottom, so the sheet keeps its row count. Each of those bottom rows, just above index 3000,
    ''' must have an empty column 0. If any of them holds text, a warning is shown and nothing is
    ''' inserted.
    ''' </summary>
    Private Sub Insert_rows(ByVal c As FarPoint.Win.Spread.SheetView)
        'Вставка строки
        Dim StartR, CountR As Integer
        Dim IsInsert As Boolean
        ' The selection may run either way, so the smaller of the anchor and lead rows becomes
        ' StartR, and the span including both ends becomes CountR.
        If c.Models.Selection.AnchorRow < c.Models.Selection.LeadRow Then
            StartR = c.Models.Selection.AnchorRow
            ' With anchor 7 and lead 4, rows are added
            ' starting at row 4, and 4 rows are added.
            CountR = (c.Models.Selection.LeadRow - StartR) + 1
        Else
            StartR = c.Models.Selection.LeadRow
            CountR = (c.Models.Selection.AnchorRow - StartR) + 1
        End If
        ' Checks the last CountR rows before index 3000. A count of 2 checks rows 2999 and 2998,
        ' because these are the rows pushed out by the insert.
        For j = 1 To CountR
            If SheetView.Cells(3000 - j, 0).Text <> "" Then
                MessageBox.Show(StringTable.DecodeTextAt10404Len62(), StringTable.DecodeTextAt10976Len30(),
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                IsInsert = False
                Exit For
            Else
                IsInsert = True
            End If
        Next

        If IsInsert = True Then
            ' Adding CountR rows at StartR shifts the later rows down by CountR. The checked rows
            ' 2998 and 2999 therefore land at 3000 and 3001, which RemoveRows(3000, 2) then drops.
            c.AddUnboundRows(StartR, CountR)
            c.RemoveRows(3000, CountR)
        End If
        ' Set even when the warning cancelled the insert.
        RowsChanged = True
    End Sub
    ''' <summary>
    ''' Removes the selected rows and appends as many blank rows at the end, so the row count stays
    ''' the same. With 3000 rows, deleting rows 5 to 7 leaves 2997 rows, and three rows are then
    ''' added at index 2997.
    ''' </summary>
    Private Sub Delete_Rows(ByVal c As FarPoint.Win.Spread.SheetView)
        'Delete a row
        Dim StartR, CountR As Integer
        If c.Models.Selection.AnchorRow < c.Models.Selection.LeadRow Then
            StartR = c.Models.Selection.AnchorRow
            CountR = (c.Models.Selection.LeadRow - StartR) + 1
        Else
            StartR = c.Models.Selection.LeadRow
            CountR = (c.Models.Selection.AnchorRow - StartR) + 1
        End If
        c.RemoveRows(StartR, CountR)
        c.AddUnboundRows(c.RowCount, CountR)
        RowsChanged = True
    End Sub

    ''' <summary>
    ''' Sorts the rows above the first row whose column 1 is blank. It swaps the text of every
    ''' column between rows, so cell colours stay on their sheet rows.
    ''' </summary>
    Private Sub LineupToolStripButton_Click(sender As System.Object, e As System.EventArgs)
        RowsChanged = True
        Dim VarGoal As String
        Dim VarProverca As String
        Dim VarGoalN As String
        Dim VarProvercaN As String
        Dim iRow1, SortRows As Integer
        Dim jRow2 As Integer
        Dim StartSort As Integer = 0
        ' If no row has a blank column 1, StartSort stays 0 and nothing is sorted.
        For iRow1 = 0 To SheetView.Rows.Count - 1
            If Trim(SheetView.Cells(iRow1, 1).Text) = "" Then
                StartSort = iRow1
                Exit For
            End If
        Next
        ' Keys in order: the value MajorNumber returns for column 1, then the value MinorNumber returns for column
        ' 1, then column 0 when the column 1 texts are identical.
        For SortRows = 0 To StartSort
            ' Each position SortRows is compared with every later row and swapped when the later
            ' row sorts lower. After the inner loop, that position holds the lowest remaining row.
            For jRow2 = SortRows + 1 To StartSort - 1
                VarGoal = CStr(Val(AppSettings.MajorNumber(SheetView.Cells(SortRows, 1).Text)))
                VarProverca = CStr(Val(AppSettings.MajorNumber(SheetView.Cells(jRow2, 1).Text)))

                VarGoalN = CStr(Val(AppSettings.MinorNumber(SheetView.Cells(SortRows, 1).Text)))
                VarProvercaN = CStr(Val(AppSettings.MinorNumber(SheetView.Cells(jRow2, 1).Text)))
                ' In VB, And binds tighter than Or, so a swap happens when the major number is
                ' greater, or when the majors are equal and the minor number is greater. Val makes
                ' the comparison numeric, so 2 sorts before 10.
                If Val(VarGoal) > Val(VarProverca) Or Val(VarGoal) = Val(VarProverca) And Val(VarGoalN) > Val(VarProvercaN) Then
                    For K = 0 To SheetView.ColumnCount - 1
                        Dim Tmp As String = SheetView.Cells(SortRows, K).Text
                        Dim TmpNext As String = SheetView.Cells(jRow2, K).Text
                        SheetView.Cells(SortRows, K).Text = TmpNext
                        SheetView.Cells(jRow2, K).Text = Tmp
                    Next
                Else
                    ' The tie-break needs identical column 1 text. It then orders by column 0
                    ' using the file's Option Compare string comparison.
                    If SheetView.Cells(SortRows, 1).Text = SheetView.Cells(jRow2, 1).Text Then
                        If SheetView.Cells(SortRows, 0).Text > SheetView.Cells(jRow2, 0).Text Then
                            For K = 0 To SheetView.ColumnCount - 1
                                Dim Tmp As String = SheetView.Cells(SortRows, K).Text
                                Dim TmpNext As String = SheetView.Cells(jRow2, K).Text
                                SheetView.Cells(SortRows, K).Text = TmpNext
                                SheetView.Cells(jRow2, K).Text = Tmp
                            Next
                        End If
                    End If
                End If
            Next
        Next
        RowsChanged = True
    End Sub

    Private Sub CutMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CutMenuItem.Click
        MainSpread.ActiveSheet.ClipboardCut()
    End Sub
    Private Sub CopyMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyMenuItem.Click
        MainSpread.ActiveSheet.ClipboardCopy()
    End Sub
    Private Sub PasteMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PasteMenuItem.Click
        MainSpread.ActiveSheet.ClipboardPaste()
    End Sub

    Private Sub InsertMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InsertMenuItem.Click
        Insert_rows(Me.SheetView)
    End Sub
    Private Sub DeleteMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteMenuItem.Click
        Delete_Rows(Me.SheetView)
    End Sub

    ''' <summary>
    ''' The menu item reuses the toolstrip sort handler, so both routes sort the same way.
    ''' </summary>
    Private Sub LineupMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LineupMenuItem.Click
        LineupToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Returns False at the first invalid row. Mode 0 shows the message and moves the active cell
    ''' to the faulty cell; any other mode stays silent. The checks run in this order: no row may
    ''' hold data while column 0 is empty. A row with column 0 filled needs column 1 filled and
    ''' found in MasterListNames(1..MasterListCount), and positive values in columns 2, 3 and 4,
    ''' column 4 at most 32767 once rounded, as the record keeps it in a Short.
    ''' </summary>
    Private Function MyCheck(Optional ByVal mode As Integer = 0) As Boolean
        Dim iCol As Integer
        If IsNothing(mode) Then
            mode = 0
        End If
        Dim F15 As Integer
        ' The first non-empty message stops both passes. Its text is what mode 0 shows.
        Dim QueryErrorMessage As String = "" 'сообщение при ошибке в запросе
        MyCheck = True
        Dim r As Integer
        ' First pass: a row with an empty column 0 but text in any other column fails. iCol is set
        ' to 0 so that the cursor goes to that row's column 0.
        For r = 0 To SheetView.Rows.Count - 1
            If SheetView.Cells(r, 0).Text.Trim() = "" Then
                For iCol = 1 To SheetView.ColumnCount - 1
                    If SheetView.Cells(r, iCol).Text.Trim() <> "" Then
                        iCol = 0
                        QueryErrorMessage = StringTable.DecodeTextAt19276Len36()
                        Exit For
                    End If
                Next
                ' Exit For leaves r on the failing row, which the error branch at the end uses as
                ' the row of the cell to select.
                If QueryErrorMessage <> "" Then
                    Exit For
                End If
            End If
        Next

        If QueryErrorMessage = "" Then
            ' The second pass runs only when the first found nothing. It checks each row with
            ' column 0 filled, field by field, in column order.
            For r = 0 To SheetView.Rows.Count - 1 'собираем информацию о полях таблицы
                If SheetView.Cells(r, 0).Text.Trim() <> "" Then
                    If SheetView.Cells(r, 1).Text.Trim() = "" Then
                        iCol = 1
                        QueryErrorMessage = StringTable.DecodeTextAt13530Len34()
                        Exit For
                    End If

                    For F15 = 1 To MasterListCount
                        ' The trimmed cell text must match a list entry exactly. The list entries
                        ' themselves are not trimmed.
                        If SheetView.Cells(r, 1).Text.Trim() = MasterListNames(F15) Then
                            Exit For
                        End If
                    Next F15

                    ' When a For loop runs to its end without Exit For, F15 ends as
                    ' MasterListCount + 1, so this test means no match. With MasterListCount = 0,
                    ' every row fails here.
                    If F15 > MasterListCount Then
                        iCol = 1
                        QueryErrorMessage = StringTable.DecodeTextAt13216Len44()
                        Exit For
                    End If

                    ' Val reads only a leading number, so "abc" gives 0 and fails, while "5x"
                    ' gives 5 and passes.
                    If Val(SheetView.Cells(r, 2).Text) <= 0 Then
                        iCol = 2
                        QueryErrorMessage = StringTable.DecodeTextAt12710Len50()
                        Exit For
                    End If

                    If Val(SheetView.Cells(r, 3).Text) <= 0 Then
                        iCol = 3
                        QueryErrorMessage = StringTable.DecodeTextAt9710Len50()
                        Exit For
                    End If

                    ' Math.Round rounds half to even, so 32767.4 passes, while 32767.5 and 32767.6
                    ' both round to 32768 and fail.
                    If Val(SheetView.Cells(r, 4).Text) <= 0 Or Math.Round(Val(SheetView.Cells(r, 4).Text)) > Short.MaxValue Then
                        iCol = 4
                        QueryErrorMessage = StringTable.DecodeTextAt15688Len50()
                        Exit For
                    End If
                End If
            Next
        End If

        If QueryErrorMessage <> "" Then
            MyCheck = False 'выдаем ошибку при переносе в базу Приборов с ошибкой
            If mode = 0 Then
                MessageBox.Show(QueryErrorMessage, StringTable.DecodeTextAt10976Len30(),
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' r and iCol still point at the failing row and column, because every failure
                ' leaves its loop with Exit For.
                MainSpread.ActiveSheet.SetActiveCell(r, iCol)
                MainSpread.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
            End If
        End If
    End Function

    ''' <summary>
    ''' Rebuilds APODBOR from the sheet top-down for the next write. It stops at the first row whose
    ''' column 0 is exactly empty, so rows below that gap are never collected.
    ''' </summary>
    Private Sub CollectRows()
        Dim nColor As Integer
        Fa1 = 0
        ' The previous records are dropped, so Fa1 and APODBOR always describe the same rows.
        ReDim APODBOR(0)
        For iRow = 0 To SheetView.Rows.Count - 1
            For iCol = 0 To SheetView.Columns.Count - 1
                If iCol = 0 Then
                    ' Unlike MyCheck, this test does not trim, so a column 0 holding only spaces
                    ' counts as a filled row.
                    If SheetView.Cells(iRow, iCol).Text = "" Then
                        Exit Sub
                    End If
                    Fa1 = Fa1 + 1
                    ReDim Preserve APODBOR(Fa1)
                    ' RowNo keeps the sheet row index of the record.
                    APODBOR(Fa1).RowNo = CShort(iRow)
                    APODBOR(Fa1).Flag = 0
                End If
                Select Case iCol
                    Case 0
                        ' LSet pads or cuts the text to 32 characters, so longer codes and names
                        ' are truncated. Shown trims the code again when it reloads.
                        APODBOR(Fa1).Code = LSet(SheetView.Cells(iRow, iCol).Text, 32)
                    Case 1
                        APODBOR(Fa1).Name = LSet(SheetView.Cells(iRow, iCol).Text, 32)
                    Case 2
                        APODBOR(Fa1).Value = CSng(Val(SheetView.Cells(iRow, iCol).Text))
                    Case 3
                        APODBOR(Fa1).Value2 = CSng(Val(SheetView.Cells(iRow, iCol).Text))
                    Case 4
                        ' CountOf rounds half to even and cuts to what a Short holds; MyCheck
                        ' refuses a larger count before a save.
                        APODBOR(Fa1).Count = GridCalculator.CountOf(SheetView.Cells(iRow, iCol).Text)
                End Select
            Next
            ' The status colour code is computed from the collected values and stored with the
            ' record as a Short.
            GridCalculator.CalculateCable(nColor, APODBOR(Fa1).Value, APODBOR(Fa1).Value2, Trim(APODBOR(Fa1).Name), AisRodFind, K05, K0495,
                              ARazvertkaText, K15, K30, KG, criticalSolderBack, ARazm1, ARazmVText, ARazm2, Aag_angleVaried)
            APODBOR(Fa1).Status = CShort(nColor)
        Next
    End Sub

    ''' <summary>
    ''' Reads the active cell, not the event's cell, and clears it when its text equals the
    ''' StringTable value in columns 2 to 4.
    ''' </summary>
    Private Sub SheetView_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles SheetView.CellChanged
        If Me.SheetView.ActiveColumnIndex = 2 Then
            If Me.SheetView.ActiveCell.Text = StringTable.ReadText3Length2() Then
                Me.SheetView.ActiveCell.Text = Nothing
            End If
        ElseIf Me.SheetView.ActiveColumnIndex = 3 Then
            If Me.SheetView.ActiveCell.Text = StringTable.ReadText3Length2() Then
                Me.SheetView.ActiveCell.Text = Nothing
            End If
        ElseIf Me.SheetView.ActiveColumnIndex = 4 Then
            If Me.SheetView.ActiveCell.Text = StringTable.ReadText3Length2() Then
                Me.SheetView.ActiveCell.Text = Nothing
            End If
        End If
        ' Any cell change marks the table as changed, which is later merged into
        ' AppSettings.DataChanged.
        RowsChanged = True ' для корректного определения ошибок в любом случае
    End Sub

    Private Sub MainSpread_ClipboardPasting(sender As Object, e As ClipboardPastingEventArgs) Handles MainSpread.ClipboardPasting
        If Me.MainSpread.EditMode = True Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' F2 starts editing with EditModeReplace switched off, so the cell's text is kept for editing
    ''' instead of being replaced. The setting is then restored so that plain typing still replaces.
    ''' </summary>
    Private Sub MainSpread_KeyDown(sender As Object, e As KeyEventArgs) Handles MainSpread.KeyDown
        Dim pressedKey As Keys = e.KeyCode
        If pressedKey = Keys.F2 Then
            MainSpread.EditModeReplace = False
            MainSpread.StartCellEditing(e, False)
            MainSpread.EditModeReplace = True
        ElseIf (pressedKey = Keys.Escape) Then
            If MainSpread.EditMode Then
                MainSpread.CancelCellEditing()
            End If
        End If
    End Sub

    ''' <summary>
    ''' While a cell is being edited, keys go to the editing control, so the same handler is
    ''' attached there. EditModeOff detaches it so it is never attached twice.
    ''' </summary>
    Private Sub MainSpread_EditModeOn(sender As Object, e As EventArgs) Handles MainSpread.EditModeOn
        AddHandler MainSpread.EditingControl.KeyDown, AddressOf MainSpread_KeyDown
    End Sub

    Private Sub MainSpread_EditModeOff(sender As Object, e As EventArgs) Handles MainSpread.EditModeOff
        RemoveHandler MainSpread.EditingControl.KeyDown, AddressOf MainSpread_KeyDown
    End Sub

    ''' <summary>
    ''' Leaving a non-empty cell in column 2 or 3 recomputes that row's colour from its columns 1 to
    ''' 3, using the same mapping as Shown.
    ''' </summary>
    Private Sub MainSpread_LeaveCell(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles MainSpread.LeaveCell
        If ComboChanged = True Then
            If SheetView.ActiveColumnIndex = 2 Or SheetView.ActiveColumnIndex = 3 Then
                If Trim(SheetView.Cells(SheetView.ActiveRowIndex, SheetView.ActiveColumnIndex).Text) <> "" Then
                    ' ComboChanged is held False during the calculation and recolouring, so any
                    ' nested LeaveCell does nothing.
                    ComboChanged = False
                    Dim nRazrashColor As Integer
                    GridCalculator.CalculateCable(nRazrashColor, CSng(Val(SheetView.Cells(SheetView.ActiveRowIndex, 2).Text)),
                    CSng(Val(SheetView.Cells(SheetView.ActiveRowIndex, 3).Text)), Trim(SheetView.Cells(SheetView.ActiveRowIndex, 1).Text),
                    AisRodFind, K05, K0495, ARazvertkaText, K15, K30, KG, criticalSolderBack, ARazm1,
                    ARazmVText, ARazm2, Aag_angleVaried)
                    For i = 0 To 4
                        Select Case nRazrashColor
                            Case 1
                            Case 0
                                MainSpread.ActiveSheet.Cells(SheetView.ActiveRowIndex, i).ResetBackColor()
                            Case -1
                                MainSpread.ActiveSheet.Cells(SheetView.ActiveRowIndex, i).BackColor = Color.Red
                            Case 2
                                MainSpread.ActiveSheet.Cells(SheetView.ActiveRowIndex, i).BackColor = Color.Green
                        End Select
                    Next
                    ComboChanged = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds APODBOR from the rows that pass the filter only. With no filter, APODBOR and Fa1 stay
    ''' as they were. Here RowNo holds the position in the filtered list, not the sheet row.
    ''' </summary>
    Private Sub CollectFilteredRows()
        ' Used only on FirstButton's debug path before FilterTableFileIO.
        Dim isFiltered As Boolean
        Dim nColor As Integer
        CheckFiltered(isFiltered)
        If isFiltered Then
            FilterApplied = True
        End If
        If isFiltered Then
            ' These are the sheet row indexes that pass every column filter together. Record Fa1
            ' takes its cells from sheet row _filteredRows(iRow).
            _filteredRows = SheetView.RowFilter.GetIntersectedFilteredInRows()
            Fa1 = 0
            ReDim APODBOR(0)
            For iRow = 0 To _filteredRows.Count - 1
                For iCol = 0 To SheetView.Columns.Count - 1
                    If iCol = 0 Then
                        ' Stops at the first filtered row with an empty column 0. Records
                        ' collected before it are kept.
                        If SheetView.Cells(_filteredRows(iRow), iCol).Text = "" Then
                            Exit Sub
                        End If
                        Fa1 = Fa1 + 1
                        ReDim Preserve APODBOR(Fa1)
                        APODBOR(Fa1).RowNo = CShort(iRow)
                        APODBOR(Fa1).Flag = 0
                    End If
                    If FilterApplied Then
                        Select Case iCol
                            Case 0
                                APODBOR(Fa1).Code = LSet(SheetView.Cells(_filteredRows(iRow), iCol).Text, 32)
                            Case 1
                                APODBOR(Fa1).Name = LSet(SheetView.Cells(_filteredRows(iRow), iCol).Text, 32)
                            Case 2
                                APODBOR(Fa1).Value = CSng(Val(SheetView.Cells(_filteredRows(iRow), iCol).Text))
                            Case 3
                                APODBOR(Fa1).Value2 = CSng(Val(SheetView.Cells(_filteredRows(iRow), iCol).Text))
                            Case 4
                                APODBOR(Fa1).Count = GridCalculator.CountOf(SheetView.Cells(_filteredRows(iRow), iCol).Text)
                        End Select
                    Else
                        Select Case iCol
                            Case 0
                                APODBOR(Fa1).Code = LSet(SheetView.Cells(iRow, iCol).Text, 32)
                            Case 1
                                APODBOR(Fa1).Name = LSet(SheetView.Cells(iRow, iCol).Text, 32)
                            Case 2
                                APODBOR(Fa1).Value = CSng(Val(SheetView.Cells(iRow, iCol).Text))
                            Case 3
                                APODBOR(Fa1).Value2 = CSng(Val(SheetView.Cells(iRow, iCol).Text))
                            Case 4
                                APODBOR(Fa1).Count = GridCalculator.CountOf(SheetView.Cells(iRow, iCol).Text)
                        End Select
                    End If
                Next
                ' The status is computed the same way as in CollectRows and stored on each
                ' filtered record.
                GridCalculator.CalculateCable(nColor, APODBOR(Fa1).Value, APODBOR(Fa1).Value2, Trim(APODBOR(Fa1).Name), AisRodFind, K05, K0495,
                                  ARazvertkaText, K15, K30, KG, criticalSolderBack, ARazm1, ARazmVText, ARazm2, Aag_angleVaried)
                APODBOR(Fa1).Status = CShort(nColor)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Tests the filter on columns 0 to 4 in turn. Any one filtered column makes the result True.
    ''' </summary>
    Private Sub CheckFiltered(ByRef isFiltered As Boolean)
        If SheetView.RowFilter.IsFiltered(0) Then
            isFiltered = True
        ElseIf SheetView.RowFilter.IsFiltered(1) Then
            isFiltered = True
        ElseIf SheetView.RowFilter.IsFiltered(2) Then
            isFiltered = True
        ElseIf SheetView.RowFilter.IsFiltered(3) Then
            isFiltered = True
        ElseIf SheetView.RowFilter.IsFiltered(4) Then
            isFiltered = True
        Else
            isFiltered = False
        End If
    End Sub

    ''' <summary>
    ''' Only in debug mode does this update the shared _hasFilter that FourthButton reads when
    ''' choosing what to print.
    ''' </summary>
    Private Sub MainSpread_AutoFilteredColumn(sender As Object, e As AutoFilteredColumnEventArgs) Handles MainSpread.AutoFilteredColumn
        Dim indexMass() As Integer = Nothing
        If MainForm._debugMode Then
            Call CheckFiltered(_hasFilter)
            If _hasFilter Then
                indexMass = SheetView.RowFilter.GetIntersectedFilteredInRows()
                Dim IntNotFilter As ArrayList
                IntNotFilter = SheetView.RowFilter.GetFilteredOutRowList
            End If
        End If
    End Sub

End Class
