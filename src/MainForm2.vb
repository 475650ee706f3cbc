' Shows a table of cable rows from a file in a six-column sheet, lets the user edit, check, sort
' and print it, writes it back and then hands control to another form. MainForm2_Shown reads the
' rows through GridCalculator.TableFileIO, fills the sheet and colours each row from the result of
' GridCalculator.CalculateCable. Spread_LeaveCell repeats that colouring for one row after an edit
' in column 3 or 4. The save and confirm paths run CheckData, rebuild ArrKeibuData from the sheet
' with GetSpreadData, write it and open the next form before closing. FormClosing opens a
' following form itself unless closingGamen or backGamen1 was set by a path that already did so.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

''' <summary>
''' Cable master entry screen. Rows are 1-based in ArrKeibuData and 0-based in the sheet. Columns 0
''' to 5 hold Code, Name, the column 2 Flag, Value, Value2 and Count.
''' </summary>
Friend Class MainForm2
    ''' <summary>
    ''' Forms this screen may open next. frmShisan and frmTyosei are reused while they are still
    ''' alive, and the other two are created fresh each time.
    ''' </summary>
    Dim frmShisan As CleanupForm
    Dim frmTopPan As MainForm3
    Dim frmMenu As MainForm
    Dim frmTyosei As MainForm5
    ''' <summary>
    ''' Set by ConfirmButton_Click before Close, so FormClosing does not open a second form after
    ''' CleanupForm is shown.
    ''' </summary>
    Dim backGamen1 As Boolean
    ''' <summary>
    ''' Set when the user chooses to leave without saving, so FormClosing does not show MainForm5 a
    ''' second time.
    ''' </summary>
    Dim closingGamen As Boolean
    ''' <summary>
    ''' Gate for Spread_LeaveCell. It is False while the sheet is being filled from the file and
    ''' while a recalculation runs, so no recalculation starts in the middle of either.
    ''' </summary>
    Dim changeGamen As Boolean
    Dim cmsSpread As ContextMenuStrip
    Dim _strData1(,) As String = New String(-1, -1) {}
    Dim _strData2(,) As String = New String(-1, -1) {}
    Dim _strData3(,) As String = New String(-1, -1) {}
    ''' <summary>
    ''' Declared WithEvents so that assigning it in Load connects datamodel_Changed to the sheet's
    ''' data model.
    ''' </summary>
    Private WithEvents datamodel As DefaultSheetDataModel
    Dim dataChanged As Boolean
    ''' <summary>
    ''' Cell type for column 2. Load gives it two items and makes the cell's Value report the chosen
    ''' item's index.
    ''' </summary>
    Dim CboBikouValue As New FarPoint.Win.Spread.CellType.ComboBoxCellType()
    '' 保存フラグ
    Dim bolHozon As Boolean
    Dim strKeibumei As String
    Dim strSetsumei As String
    Dim strTanMat1 As String
    Dim strTanMat2 As String
    Dim strTanMat3 As String
    Dim msGamenCnt As String
    Dim intCntEnter As Integer
    Dim MsgStrchk As String
    ''' <summary>
    ''' This field and the ones down to longHasu are passed to every CalculateCable call. No code in
    ''' this form reads them afterwards, and only the status result is used here.
    ''' </summary>
    Dim ArrTanmat() As String = {}
    Dim TeikakuA As Single
    Dim TanHasu As Single
    Dim strTanMat As String
    Dim Kasan As Single
    Dim KasanA As Single
    Dim CntSukeru As Integer
    Dim strMsgTanRaku As String
    Dim CntTeikaku As Integer
    Dim longHasu As Single
    Dim ArrTeikakuF1() As Single
    Dim ArrTeikakuF2() As Single
    Dim ArrKeibumei() As String
    ''' <summary>
    ''' Number of names read from the master list. It is the upper bound CheckData uses when it
    ''' searches ArrKeibumei.
    ''' </summary>
    Dim KeibuCnt As Integer
    Dim ArrTanraku() As Single
    Dim ArrKyouyou() As Single
    Dim ArrSukeru() As String
    ''' <summary>
    ''' Number of filled entries in ArrKeibuData, counted from index 1. TableFileIO sets it on read,
    ''' and GetSpreadData sets it on collect.
    ''' </summary>
    Dim intMaxCnt As Integer
    Dim ArrKeibuData() As GridCalculator.GridRow
    ''' <summary>
    ''' Set only by the debug confirm path. It makes FormClosing open MainForm3 instead of MainForm.
    ''' </summary>
    Dim FrmMenuFlg As Boolean
    Dim MsgFlg As Boolean
    Friend Shared _sharedIndexes() As Integer
    Friend Shared _sharedItems As ArrayList

    ''' <summary>
    ''' Load, ExtraButton and PrintMenu are wired here with AddHandler, while the other events use
    ''' Handles clauses.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf MainForm2_Load
        AddHandler ExtraButton.Click, AddressOf ExtraButton_Click
        AddHandler PrintMenu.Click, AddressOf PrintMenu_Click
    End Sub

    ''' <summary>
    ''' Builds the right-click menu, hooks the sheet's data model so edits set bolHozon, sets up the
    ''' column 2 flag cell, reads the valid names from the master list and restores the window.
    ''' </summary>
    Private Sub MainForm2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The right-click items repeat the menu bar's Cut, Copy, Paste, Insert and Delete and call
        ' the same sheet operations.
        cmsSpread = New ContextMenuStrip
        cmsSpread.Items.Add("CutCell", Nothing, AddressOf CutCell_Click)
        cmsSpread.Items.Add("CopyCell", Nothing, AddressOf CopyCell_Click)
        cmsSpread.Items.Add("PasteCell", Nothing, AddressOf PasteCell_Click)
        cmsSpread.Items.Add("InsertCell", Nothing, AddressOf InsertCell_Click)
        cmsSpread.Items.Add("DeleteCell", Nothing, AddressOf DeleteCell_Click)
        Spread.ContextMenuStrip = cmsSpread

        ' The data model's Changed event also fires when MainForm2_Shown writes cells, which is
        ' why Shown clears bolHozon after filling.
        datamodel = CType(Sheet.Models.Data, DefaultSheetDataModel)

        ' Column 2 holds the index of its item, 0 or 1; the items are the values 1 and 2 that
        ' the file stores for them.
        CboBikouValue.Items = New String() {"1", "2"}
        ' With Index mode, Value gives 0 or 1 while Text shows the item string. CheckData
        ' therefore tests Text for an empty cell but Value for the index.
        CboBikouValue.EditorValue = EditorValue.Index
        Sheet.Columns(2).CellType = CboBikouValue

        ' ArrKeibumei is 1-based, as CheckData reads it.
        Dim strRates(,) As String = Nothing
        ' Only the names and their count are kept here, and strRates is discarded.
        KeibuCnt = GridCalculator.ReadMasterList(ArrKeibumei, strRates)

        ' Restores the window state and bounds stored under the same two keys that
        ' MainForm2_FormClosed saves.
        AppSettings.RestoreForm(Me, StringTable.ReadText5474Length22(), StringTable.ReadText5208Length16())
    End Sub

    '----+----1----+----2----+----3----+----4----+----5----+----6----+----7----+----8----+----9----+----0----+----1
    Private Sub MainForm2_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'ファイル入力値をスプレッドに表示

        Me.Cursor = Cursors.WaitCursor
        ' Layout is suspended while up to intMaxCnt rows are written and coloured, and resumed at
        ' the end.
        Spread.SuspendLayout()

        Dim intCol As Integer
        Dim intResult As Integer

        ' The sheet is filled from the file only when the form was opened with this Tag value.
        ' Otherwise it keeps its designed contents.
        If Me.Tag.ToString() = StringTable.ReadText8788Length8() Then

            ' Keeps Spread_LeaveCell from recalculating while cells are written below.
            changeGamen = False

            Dim i As Integer
            Dim p As Integer
            ' Mode 0 reads the file and fills intMaxCnt and ArrKeibuData from index 1.
            GridCalculator.TableFileIO(0, intMaxCnt, ArrKeibuData, Nothing)
            ' On a read error the Tag is emptied and a warning is shown. The loop below still runs
            ' over whatever count the read returned.
            If GridCalculator.FileErrorFlg Then
                changeGamen = True
                bolHozon = False
                Me.Tag = ""
                MessageBox.Show(StringTable.TextAt17246Len86(), StringTable.TextAt4266Len32(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Entry i goes to sheet row i - 1. For example, entry 1 fills row 0.
            For i = 1 To intMaxCnt
                For intCol = 0 To Sheet.ColumnCount - 1
                    Select Case intCol
                        Case 0
                            Sheet.Cells(i - 1, intCol).Text = Trim(ArrKeibuData(i).Code)
                        Case 1
                            Sheet.Cells(i - 1, intCol).Text = ArrKeibuData(i).Name
                        Case 2
                            ' The file stores Flag as 1 or 2, while the cell holds 0 or
                            ' 1. A stored 1 shows as 0 and any other value shows as 1.
                            ' GetSpreadData maps back: 0 becomes 1, and any other value becomes 2.
                            If ArrKeibuData(i).Flag = 1 Then
                                Sheet.Cells(i - 1, intCol).Value = 0
                            Else
                                Sheet.Cells(i - 1, intCol).Value = 1
                            End If
                        Case 3
                            Sheet.Cells(i - 1, intCol).Text = CStr(ArrKeibuData(i).Value)
                        Case 4
                            Sheet.Cells(i - 1, intCol).Text = CStr(ArrKeibuData(i).Value2)
                        Case 5
                            Sheet.Cells(i - 1, intCol).Text = CStr(ArrKeibuData(i).Count)
                    End Select
                Next

                ' Each row's status is recomputed from its two values and trimmed name and stored
                ' with the row. Only non-zero results reach the colouring loop: -1 paints the six
                ' cells red, 2 paints them green, and 1 leaves the colour unchanged.
                GridCalculator.CalculateCable(intResult, ArrKeibuData(i).Value, ArrKeibuData(i).Value2, Trim(ArrKeibuData(i).Name), ArrTanmat, ArrTeikakuF1, ArrTeikakuF2, TeikakuA, ArrTanraku, ArrKyouyou, ArrSukeru, longHasu, TanHasu, strTanMat, Kasan, KasanA)
                ArrKeibuData(i).Status = CShort(intResult)

                If intResult <> 0 Then
                    For p = 0 To 5
                        Select Case intResult
                            Case 1
                            Case 0
                                Spread.ActiveSheet.Cells(i - 1, p).ResetBackColor()
                            Case -1
                                Spread.ActiveSheet.Cells(i - 1, p).BackColor = System.Drawing.Color.Red
                            Case 2
                                Spread.ActiveSheet.Cells(i - 1, p).BackColor = System.Drawing.Color.Green
                        End Select
                    Next
                End If
            Next
            ' Re-enables LeaveCell recalculation. bolHozon is cleared because the cell writes
            ' above raised datamodel_Changed although the user has changed nothing yet.
            changeGamen = True
            bolHozon = False
        End If

        Spread.ResumeLayout(True)
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Application.DoEvents()

    End Sub

    Private Sub MainForm2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The window state is always saved. The bounds are saved only in Normal state, so a
        ' maximised or minimised size never replaces the last normal bounds.
        Call AppSettings.SaveSetting(Me.Name, StringTable.ReadText5474Length22(), Me.WindowState.ToString())
        If Me.WindowState = FormWindowState.Normal Then
            Call AppSettings.SaveSetting(Me.Name, StringTable.ReadText5208Length16(), AppSettings.GetFormBounds(Me))
        End If
    End Sub

    '' キー押下時の処理、F1押下時ヘルプ起動
    '----+----1----+----2----+----3----+----4----+----5----+----6----+----7----+----8----+----9----+----0----+----1----+----2----+----3----+----4
    Private Sub MainForm2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '' F1キー押下時ヘルプ起動
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F1
                Call AppSettings.ShowHelp()
            ' Escape runs the whole SaveButton path, including validation, writing and closing.
            Case System.Windows.Forms.Keys.Escape
                SaveButton.PerformClick()
        End Select

    End Sub

    ''' <summary>
    ''' Runs on every close. It returns early when the closing path has already opened the next
    ''' form, and otherwise picks a form by mode.
    ''' </summary>
    Private Sub MainForm2_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If closingGamen Then
            Exit Sub
        End If
        If backGamen1 Then
            Exit Sub
        End If
        If MainForm._debugMode Then
            ' FrmMenuFlg is True only after the debug confirm path, which returns to MainForm3.
            ' Any other debug close goes to MainForm.
            If FrmMenuFlg Then
                frmTopPan = New MainForm3
                frmTopPan.Show()
            Else
                frmMenu = New MainForm
                frmMenu.Show()
            End If
        Else
            ' Reuses the existing MainForm5 unless it was never created or has been disposed.
            If frmTyosei Is Nothing OrElse frmTyosei.IsDisposed Then
                frmTyosei = New MainForm5
            End If
            Call frmTyosei.Show()
        End If
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' In debug mode this closes without checking or writing, and FormClosing then opens the
        ' menu form.
        If MainForm._debugMode Then
            Me.Close()
            Exit Sub
        End If

        ' Mode 1 checks silently. When the sheet is invalid, Yes leaves without writing, and No
        ' falls through to mode 0, which shows the message and moves to the faulty cell.
        If Not CheckData(1) Then
            If MessageBox.Show(StringTable.TextAt10734Len58(), StringTable.TextAt186Len20(), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                ' Set before Close so FormClosing does not show MainForm5 a second time.
                closingGamen = True
                If frmTyosei Is Nothing OrElse frmTyosei.IsDisposed Then
                    frmTyosei = New MainForm5
                End If
                Call frmTyosei.Show()
                Me.Close()
                Exit Sub
            End If
            CheckData(0)
            Exit Sub
        End If

        ' The sheet is copied into ArrKeibuData first, then written with mode 1.
        Call GetSpreadData()
        GridCalculator.TableFileIO(1, intMaxCnt, ArrKeibuData, Nothing)
        ' DataChanged is OR-ed, not overwritten, so an earlier change stays flagged after a save
        ' with no new edits.
        AppSettings.DataChanged = AppSettings.DataChanged Or bolHozon
        If frmTyosei Is Nothing OrElse frmTyosei.IsDisposed Then
            frmTyosei = New MainForm5
        End If
        Call frmTyosei.Show()
        Me.Close()
    End Sub

    Private Sub ConfirmButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfirmButton.Click
        Dim frmKakunin As MainForm4
        Dim intMode As Integer

        ' The debug path writes through the filter variants and shows MainForm4 modally. It sets
        ' FrmMenuFlg so FormClosing opens MainForm3, and it runs no CheckData.
        If MainForm._debugMode Then
            ' With no column filtered, GetFilteredSpreadData collects every row as GetSpreadData
            ' does.
            Call GetFilteredSpreadData()
            intMode = 1
            GridCalculator.FilterTableFileIO(intMode, intMaxCnt, ArrKeibuData, Nothing)
            GridCalculator.FilterTableUpdate()
            frmKakunin = New MainForm4
            frmKakunin.ShowDialog()
            frmKakunin.Dispose()
            FrmMenuFlg = True
            Me.Close()
            Exit Sub
        End If

        ' Mode 0 shows the message and moves to the first faulty cell, then the form stays open.
        If Not CheckData(0) Then
            Exit Sub
        End If

        ' Set before Close so FormClosing opens nothing, since CleanupForm is shown instead.
        backGamen1 = True
        Call GetSpreadData()
        intMode = 1
        GridCalculator.TableFileIO(intMode, intMaxCnt, ArrKeibuData, Nothing)
        AppSettings.DataChanged = AppSettings.DataChanged Or bolHozon
        If frmShisan Is Nothing OrElse frmShisan.IsDisposed Then
            frmShisan = New CleanupForm
        End If
        Call frmShisan.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints columns 0 to 5 with paper code 6. ItemTable is laid out as (column, row) and grown
    ''' before the empty column 0 test, so it ends with one blank row, as in the sibling editors.
    ''' </summary>
    Private Sub ExtraButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The paper code is a shared field, so it is set before the preview form is created and
        ' shown.
        PrintPreviewForm._paperCode = 6
        Dim frmPrint As New PrintPreviewForm
        Dim intColMax As Integer = 5
        ReDim GridCalculator.ItemTable(intColMax, 0)
        Dim intRow As Integer
        Dim intCol As Integer
        For intRow = 0 To Sheet.RowCount - 1
            ' Example: with rows 0 to 2 filled, the loop grows ItemTable to (5, 3) and then stops
            ' at blank row 3, so its last row stays empty.
            ReDim Preserve GridCalculator.ItemTable(intColMax, intRow)
            If Sheet.Cells(intRow, 0).Text = "" Then
                Exit For
            End If
            For intCol = 0 To intColMax
                GridCalculator.ItemTable(intCol, intRow) = Sheet.Cells(intRow, intCol).Text
            Next
        Next
        frmPrint.ShowDialog()
    End Sub

    Private Sub PrintMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExtraButton_Click(sender, e)
    End Sub

    Private Sub datamodel_Changed(ByVal sender As Object, ByVal e As SheetDataModelEventArgs) Handles datamodel.Changed
        ' Only cell updates count, and other change types leave the flags as they are. dataChanged
        ' is never cleared here, so once set it stays set.
        If e.Type = SheetDataModelEventType.CellsUpdated Then
            dataChanged = True
            bolHozon = dataChanged
        End If
    End Sub

    Private Sub CutCell_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Spread.ActiveSheet.ClipboardCut()
    End Sub

    Private Sub CopyCell_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Spread.ActiveSheet.ClipboardCopy()
    End Sub

    Private Sub PasteCell_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Spread.ActiveSheet.ClipboardPaste()
    End Sub

    Private Sub InsertCell_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call InsertRows(Sheet)
    End Sub

    Private Sub DeleteCell_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call DeleteRows(Sheet)
    End Sub

    ''' <summary>
    ''' Inserts as many blank rows as are selected, above the topmost selected row, while keeping
    ''' the sheet's row count the same.
    ''' </summary>
    Private Sub InsertRows(ByVal spdSheet As SheetView)
        Dim minRow As Integer
        Dim canInsert As Boolean
        Dim selectedRowCount As Integer

        '' 範囲選択判定
        If spdSheet.Models.Selection.AnchorRow < spdSheet.Models.Selection.LeadRow Then
            minRow = spdSheet.Models.Selection.AnchorRow
            selectedRowCount = spdSheet.Models.Selection.LeadRow - minRow + 1
        Else
            minRow = spdSheet.Models.Selection.LeadRow
            selectedRowCount = spdSheet.Models.Selection.AnchorRow - minRow + 1
        End If

        Dim i As Integer
        For i = 1 To selectedRowCount
            ' Rows 6000 - selectedRowCount to 5999 are the ones the insert pushes past index 5999.
            ' Text in the column 0 of any of them raises the warning and refuses the insert.
            If Sheet.Cells(6000 - i, 0).Text <> "" Then
                MessageBox.Show(StringTable.TextAt19794Len62(), StringTable.TextAt186Len20(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                canInsert = False
                Exit For
            Else
                canInsert = True
            End If
        Next
        If canInsert = True Then
            ' On a 6000-row sheet, inserting n rows at minRow pushes the last n rows to index 6000
            ' onward, and RemoveRows drops them. The loop above has made sure their column 0 was
            ' blank.
            spdSheet.AddUnboundRows(minRow, selectedRowCount)
            spdSheet.RemoveRows(6000, selectedRowCount)
        End If
    End Sub

    Private Sub DeleteRows(ByVal spdSheet As SheetView)
        Dim minRow As Integer
        Dim selectedRowCount As Integer

        '' 範囲選択判定
        If spdSheet.Models.Selection.AnchorRow < spdSheet.Models.Selection.LeadRow Then
            minRow = spdSheet.Models.Selection.AnchorRow
            selectedRowCount = spdSheet.Models.Selection.LeadRow - minRow + 1
        Else
            minRow = spdSheet.Models.Selection.LeadRow
            selectedRowCount = spdSheet.Models.Selection.AnchorRow - minRow + 1
        End If
        ' Rows are removed and the same number of blank rows is appended at the end, so the row
        ' count stays constant and the rows below move up.
        spdSheet.RemoveRows(minRow, selectedRowCount)
        spdSheet.AddUnboundRows(spdSheet.RowCount, selectedRowCount)
    End Sub

    ' 小-大に並び替え
    Private Sub anchuusort(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bolHozon = True
        Dim Int_Col As Integer
        Dim Int_I As Integer
        Dim intvalnum As Integer = 0
        Dim Int_J As Integer
        Dim textI As String
        Dim textJ As String

        ''一行目を取得 空の行が表れた時点の行は保存する
        For Int_I = 0 To Sheet.Rows.Count - 1
            '' 値が空の場合下記break
            If Trim(Sheet.Cells(Int_I, 1).Text) = "" Then
                intvalnum = Int_I
                Exit For
            End If
        Next

        For Int_I = 0 To intvalnum
            For Int_J = Int_I + 1 To intvalnum - 1
                ' Val compares numbers, not text. For example, "10A" sorts after "9B" because 10 >
                ' 9, and text with no leading number counts as 0.
                If Val(Sheet.Cells(Int_I, 1).Text) > Val(Sheet.Cells(Int_J, 1).Text) Then

                    For Int_Col = 0 To Sheet.ColumnCount - 1
                        textI = Sheet.Cells(Int_I, Int_Col).Text
                        textJ = Sheet.Cells(Int_J, Int_Col).Text
                        Sheet.Cells(Int_I, Int_Col).Text = textJ
                        Sheet.Cells(Int_J, Int_Col).Text = textI
                    Next

                Else
                    ' Only exactly equal column 1 text falls to the tie break. "5" and "5.0" have
                    ' equal Val but fail this test, so neither branch swaps them.
                    If Sheet.Cells(Int_I, 1).Text = Sheet.Cells(Int_J, 1).Text Then
                        If Sheet.Cells(Int_I, 0).Text > Sheet.Cells(Int_J, 0).Text Then
                            ''入れかえ処理
                            For Int_Col = 0 To Sheet.ColumnCount - 1
                                textI = Sheet.Cells(Int_I, Int_Col).Text
                                textJ = Sheet.Cells(Int_J, Int_Col).Text
                                Sheet.Cells(Int_I, Int_Col).Text = textJ
                                Sheet.Cells(Int_J, Int_Col).Text = textI
                            Next
                        End If
                    End If
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' The menu bar items repeat the right-click menu's actions on the same sheet.
    ''' </summary>
    Private Sub Cut_ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CutMenu.Click
        Spread.ActiveSheet.ClipboardCut()
    End Sub

    Private Sub Copy_ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyMenu.Click
        Spread.ActiveSheet.ClipboardCopy()
    End Sub

    Private Sub Paste_ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteMenu.Click
        Spread.ActiveSheet.ClipboardPaste()
    End Sub

    Private Sub Insert_ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsertMenu.Click
        Call InsertRows(Sheet)
    End Sub

    Private Sub Delete_ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteMenu.Click
        Call DeleteRows(Sheet)
    End Sub

    '' 並び替え
    Private Sub Lineup_ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineupMenu.Click
        ' Sorting is reached only from this menu item.
        anchuusort(sender, e)
    End Sub

#Region "Spread Event"

    ''' <summary>
    ''' Reads the active cell rather than the event's row and column, so it acts on the cell that
    ''' was just edited. In columns 3 and 4, a cell whose text equals this StringTable value is
    ''' cleared.
    ''' </summary>
    Private Sub Sheet_CellChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles Sheet.CellChanged

        If Sheet.ActiveColumnIndex = 3 Then
            If Sheet.ActiveCell.Text = StringTable.ReadText3Length2() Then
                Sheet.ActiveCell.Text = Nothing
            End If
        ElseIf Sheet.ActiveColumnIndex = 4 Then
            If Sheet.ActiveCell.Text = StringTable.ReadText3Length2() Then
                Sheet.ActiveCell.Text = Nothing
            End If
        End If
    End Sub

    Private Sub Spread_ClipboardPasting(ByVal sender As Object, ByVal e As ClipboardPastingEventArgs) Handles Spread.ClipboardPasting
        ' While a cell editor is open, Handled is set so the sheet's own paste is skipped.
        If Spread.EditMode = True Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    '' スプレットキー判定
    '----+----1----+----2----+----3----+----4----+----5----+----6----+----7----+----8----+----9----+----0----+----1----+----2----+----3----+----4
    Private Sub Spd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Spread.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F2
                ' F2 opens the editor without replacing the existing text, and replace mode is
                ' then restored for ordinary typing.
                Spread.EditModeReplace = False
                Spread.StartCellEditing(e, False)
                Spread.EditModeReplace = True
            Case System.Windows.Forms.Keys.Escape
                If Spread.EditMode Then
                    Spread.CancelCellEditing()
                End If
        End Select
    End Sub

    Private Sub Spread_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles Spread.EditModeOn
        ' The editor control gets its own KeyDown hook so F2 and Escape are caught while editing.
        ' EditModeOff removes it so handlers do not pile up across edits.
        AddHandler Spread.EditingControl.KeyDown, AddressOf Spd_KeyDown
    End Sub

    Private Sub Spread_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles Spread.EditModeOff
        RemoveHandler Spread.EditingControl.KeyDown, AddressOf Spd_KeyDown
    End Sub

    ''' <summary>
    ''' The active row and column here are still those of the cell being left, so the recalculation
    ''' uses the row just edited.
    ''' </summary>
    Private Sub Spread_LeaveCell(ByVal sender As Object, ByVal e As LeaveCellEventArgs) Handles Spread.LeaveCell
        Dim intResult As Integer
        ' Recalculates only for columns 3 and 4, and only when the cell being left has text.
        If changeGamen AndAlso (Sheet.ActiveColumnIndex = 3 Or Sheet.ActiveColumnIndex = 4) AndAlso Trim(Sheet.Cells(Sheet.ActiveRowIndex, Sheet.ActiveColumnIndex).Text) <> "" Then
            ' Cleared during the recalculation and set back afterwards, so nested cell events do
            ' not start another one.
            changeGamen = False
            Dim sngTeikaku1 As Single
            Dim sngTeikaku2 As Single
            ' A column 2 value of 1 is the single-value case, so column 3 feeds both arguments.
            ' GetSpreadData does the same when it copies Value into Value2.
            If Val(Sheet.Cells(Sheet.ActiveRowIndex, 2).Value) = 1 Then
                sngTeikaku1 = CSng(Val(Sheet.Cells(Sheet.ActiveRowIndex, 3).Text))
                sngTeikaku2 = sngTeikaku1
            Else
                sngTeikaku1 = CSng(Val(Sheet.Cells(Sheet.ActiveRowIndex, 3).Text))
                sngTeikaku2 = CSng(Val(Sheet.Cells(Sheet.ActiveRowIndex, 4).Text))
            End If
            ' The name is taken from column 1 trimmed, the same as in MainForm2_Shown, so a row
            ' gets the same status in both places.
            GridCalculator.CalculateCable(intResult, sngTeikaku1, sngTeikaku2, Trim(Sheet.Cells(Sheet.ActiveRowIndex, 1).Text), ArrTanmat, ArrTeikakuF1, ArrTeikakuF2, TeikakuA, ArrTanraku, ArrKyouyou, ArrSukeru, longHasu, TanHasu, strTanMat, Kasan, KasanA)
            Dim p As Integer
            ' Unlike MainForm2_Shown, a result of 0 is coloured here: it resets the row, so a row
            ' that becomes valid loses its red or green. A result of 1 still leaves the colour
            ' unchanged.
            For p = 0 To 5
                Select Case intResult
                    Case 1
                    Case 0
                        Spread.ActiveSheet.Cells(Sheet.ActiveRowIndex, p).ResetBackColor()
                    Case -1
                        Spread.ActiveSheet.Cells(Sheet.ActiveRowIndex, p).BackColor = System.Drawing.Color.Red
                    Case 2
                        Spread.ActiveSheet.Cells(Sheet.ActiveRowIndex, p).BackColor = System.Drawing.Color.Green
                End Select
            Next
            changeGamen = True
        End If
    End Sub

#End Region

#Region "function"

    ''' <summary>
    ''' Returns True when no error is found. Mode 0 also shows the first error and moves to its
    ''' cell, while other modes stay silent. The first pass finds a row with a blank code but other
    ''' text. The second pass checks each coded row for name, flag, values and count, and stops at
    ''' the first failure.
    ''' </summary>
    Private Function CheckData(Optional ByVal mode As Integer = 0) As Boolean
        Dim intCol As Integer
        If IsNothing(mode) Then
            mode = 0
        End If
        Dim chkFlg As Boolean
        Dim intIdx As Integer
        Dim intCnt As Integer
        Dim strMsg As String = ""
        chkFlg = True
        intCnt = 0
        Dim intRow As Integer

        For intRow = 0 To Sheet.Rows.Count - 1
            ' A blank-coded row is an error only if any other column in it holds text. Fully empty
            ' rows are fine.
            If Sheet.Cells(intRow, 0).Text.Trim() = "" Then
                For intCol = 1 To Sheet.ColumnCount - 1
                    If Sheet.Cells(intRow, intCol).Text.Trim() <> "" Then
                        ' Setting intCol to 0 and leaving the loop at once keeps it at 0, so focus
                        ' goes to the blank code cell of that row.
                        intCol = 0
                        strMsg = StringTable.DecodeTextAt19276Len36()
                        Exit For
                    End If
                Next
                If strMsg <> "" Then
                    Exit For
                End If
            End If
        Next

        If strMsg = "" Then
            For intRow = 0 To Sheet.Rows.Count - 1
                If Sheet.Cells(intRow, 0).Text.Trim() <> "" Then
                    If Sheet.Cells(intRow, 1).Text.Trim() = "" Then
                        intCol = 1
                        strMsg = StringTable.TextAt18938Len28()
                        Exit For
                    End If
                    ' The trimmed name must exactly equal one of ArrKeibumei(1) to
                    ' ArrKeibumei(KeibuCnt). When no name matches, the loop ends with intIdx =
                    ' KeibuCnt + 1. For example, with three names it ends at 4 and fails the test
                    ' below.
                    For intIdx = 1 To KeibuCnt
                        If Sheet.Cells(intRow, 1).Text.Trim() = ArrKeibumei(intIdx) Then
                            Exit For
                        End If
                    Next
                    If intIdx > KeibuCnt Then
                        intCol = 1
                        strMsg = StringTable.TextAt18664Len38()
                        Exit For
                    End If
                    If Sheet.Cells(intRow, 2).Text.Trim() = "" Then
                        intCol = 2
                        strMsg = StringTable.TextAt18232Len26()
                        Exit For
                    End If
                    ' Same idea as the name search: intIdx ends at 0 or 1 on a match and at 2 for
                    ' any other value, which then fails the test below.
                    For intIdx = 0 To 1
                        If Val(Sheet.Cells(intRow, 2).Value) = intIdx Then
                            Exit For
                        End If
                    Next
                    If intIdx > 1 Then
                        intCol = 2
                        strMsg = StringTable.TextAt18022Len36()
                        Exit For
                    End If
                    Select Case intIdx
                        Case 0
                            ' A column 2 value of 0 needs both column 3 and column 4 above zero. A
                            ' value of 1 needs only column 3, since column 4 is taken from column
                            ' 3 when saving. Any other value has failed above.
                            If Val(Sheet.Cells(intRow, 3).Text) <= 0 Or Val(Sheet.Cells(intRow, 4).Text) <= 0 Then
                                ' Example: column 3 holding 5 and column 4 holding 0 points the
                                ' error at column 4. When both are 0 or less, it points at column
                                ' 3.
                                If Val(Sheet.Cells(intRow, 3).Text) <= 0 Then
                                    intCol = 3
                                ElseIf Val(Sheet.Cells(intRow, 4).Text) <= 0 Then
                                    intCol = 4
                                End If
                                strMsg = StringTable.TextAt394Len96()
                                Exit For
                            End If
                        Case 1
                            If Val(Sheet.Cells(intRow, 3).Text) <= 0 Then
                                intCol = 3
                                strMsg = StringTable.TextAt16742Len86()
                                Exit For
                            End If
                    End Select
                    ' Val treats empty or non-numeric text as 0, so such a column 5 fails too, as
                    ' does one past 32767, which the Short count cannot hold.
                    If Val(Sheet.Cells(intRow, 5).Text) <= 0 Or Val(Sheet.Cells(intRow, 5).Text) > Short.MaxValue Then
                        intCol = 5
                        strMsg = StringTable.DecodeTextAt15688Len50()
                        Exit For
                    End If
                End If
            Next
        End If

        ' On failure, intRow and intCol are left where the loops stopped, which is the cell that
        ' SetActiveCell selects.
        If strMsg <> "" Then
            chkFlg = False
            If mode = 0 Then
                MessageBox.Show(strMsg, StringTable.TextAt186Len20(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Spread.ActiveSheet.SetActiveCell(intRow, intCol)
                Spread.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
            End If
        End If
        Return chkFlg
    End Function

    ''' <summary>
    ''' Rebuilds ArrKeibuData and intMaxCnt from the sheet, stopping at the first row with an empty
    ''' code. Each collected row gets its status recomputed by CalculateCable. Rows below the first
    ''' blank code are not collected.
    ''' </summary>
    Private Sub GetSpreadData()
        Dim intResult As Integer
        intMaxCnt = 0
        ' Size 1 holds only the unused slot 0, so an empty sheet leaves intMaxCnt at 0.
        ArrKeibuData = New GridCalculator.GridRow(0) {}
        Dim intCol As Integer
        Dim intRow As Integer
        For intRow = 0 To Sheet.Rows.Count - 1
            For intCol = 0 To Sheet.Columns.Count - 1
                If intCol = 0 Then
                    If Sheet.Cells(intRow, intCol).Text = "" Then
                        Exit Sub
                    End If
                    intMaxCnt += 1
                    ' The array is 1-based. Slot 0 stays empty and RowNo runs from 1 to
                    ' intMaxCnt, the layout MainForm2_Shown reads back into sheet row i - 1.
                    ReDim Preserve ArrKeibuData(intMaxCnt)
                    ArrKeibuData(intMaxCnt).RowNo = CShort(intMaxCnt)
                End If
                Select Case intCol
                    Case 0
                        ' LSet pads or cuts the text to 32 characters. For example, "AB" becomes
                        ' "AB" followed by 30 spaces, and MainForm2_Shown trims it when it reads
                        ' it back.
                        ArrKeibuData(intMaxCnt).Code = LSet(Sheet.Cells(intRow, intCol).Text, 32)
                    Case 1
                        ArrKeibuData(intMaxCnt).Name = LSet(Sheet.Cells(intRow, intCol).Text, 32)
                    Case 2
                        ' The combo index is turned back into the file's code: index 0 becomes
                        ' Flag 1.
                        If CShort(Val(Sheet.Cells(intRow, intCol).Value)) = 0 Then
                            ArrKeibuData(intMaxCnt).Flag = 1
                        Else
                            ArrKeibuData(intMaxCnt).Flag = 2
                        End If
                    Case 3
                        ' Val reads the leading number, as CheckData does, so "5m" is stored as 5
                        ' and empty or non-numeric text as 0.
                        ArrKeibuData(intMaxCnt).Value = CSng(Val(Sheet.Cells(intRow, intCol).Text))
                    Case 4
                        ' Column 2 is read before column 4 in this loop, so Flag is
                        ' already set here. When it is 2, the column 4 text is ignored and the
                        ' column 3 value is copied, matching the single-value case in
                        ' Spread_LeaveCell.
                        If ArrKeibuData(intMaxCnt).Flag = 2 Then
                            ArrKeibuData(intMaxCnt).Value2 = ArrKeibuData(intMaxCnt).Value
                        Else
                            ArrKeibuData(intMaxCnt).Value2 = CSng(Val(Sheet.Cells(intRow, intCol).Text))
                        End If
                    Case 5
                        ' CountOf rounds half to even, so 2.5 gives 2 and 3.5 gives 4, and cuts to
                        ' what a Short holds; CheckData refuses a larger count before a save, but
                        ' the debug path runs no check.
                        ArrKeibuData(intMaxCnt).Count = GridCalculator.CountOf(Sheet.Cells(intRow, intCol).Text)
                End Select
            Next
            ' Runs once per collected row, after all six columns are copied, so it sees the final
            ' Value, Value2 and Name.
            GridCalculator.CalculateCable(intResult, ArrKeibuData(intMaxCnt).Value, ArrKeibuData(intMaxCnt).Value2, Trim(ArrKeibuData(intMaxCnt).Name), ArrTanmat, ArrTeikakuF1, ArrTeikakuF2, TeikakuA, ArrTanraku, ArrKyouyou, ArrSukeru, longHasu, TanHasu, strTanMat, Kasan, KasanA)
            ArrKeibuData(intMaxCnt).Status = CShort(intResult)
        Next
    End Sub

    ''' <summary>
    ''' With any column filtered, collects only the rows in GetIntersectedFilteredInRows in that
    ''' array's order, renumbering RowNo from 1 so it no longer matches the sheet row. Without a
    ''' filter, it does exactly what GetSpreadData does.
    ''' </summary>
    Private Sub GetFilteredSpreadData()
        Dim filtered As Boolean
        Dim intResult As Integer
        IsSheetFiltered(filtered)
        If filtered Then
            Dim intCol As Integer
            Dim intIdx As Integer
            Dim intRows() As Integer = Sheet.RowFilter.GetIntersectedFilteredInRows()
            intMaxCnt = 0
            ArrKeibuData = New GridCalculator.GridRow(0) {}
            For intIdx = 0 To intRows.Count - 1
                For intCol = 0 To Sheet.Columns.Count - 1
                    If intCol = 0 Then
                        ' The first filtered row with an empty code ends the collection, as the
                        ' blank row does in GetSpreadData.
                        If Sheet.Cells(intRows(intIdx), intCol).Text = "" Then
                            Exit Sub
                        End If
                        intMaxCnt += 1
                        ReDim Preserve ArrKeibuData(intMaxCnt)
                        ArrKeibuData(intMaxCnt).RowNo = CShort(intMaxCnt)
                    End If
                    Select Case intCol
                        Case 0
                            ArrKeibuData(intMaxCnt).Code = LSet(Sheet.Cells(intRows(intIdx), intCol).Text, 32)
                        Case 1
                            ArrKeibuData(intMaxCnt).Name = LSet(Sheet.Cells(intRows(intIdx), intCol).Text, 32)
                        Case 2
                            If CShort(Val(Sheet.Cells(intRows(intIdx), intCol).Value)) = 0 Then
                                ArrKeibuData(intMaxCnt).Flag = 1
                            Else
                                ArrKeibuData(intMaxCnt).Flag = 2
                            End If
                        Case 3
                            ArrKeibuData(intMaxCnt).Value = CSng(Val(Sheet.Cells(intRows(intIdx), intCol).Text))
                        Case 4
                            If ArrKeibuData(intMaxCnt).Flag = 2 Then
                                ArrKeibuData(intMaxCnt).Value2 = ArrKeibuData(intMaxCnt).Value
                            Else
                                ArrKeibuData(intMaxCnt).Value2 = CSng(Val(Sheet.Cells(intRows(intIdx), intCol).Text))
                            End If
                        Case 5
                            ArrKeibuData(intMaxCnt).Count = GridCalculator.CountOf(Sheet.Cells(intRows(intIdx), intCol).Text)
                    End Select
                Next
                GridCalculator.CalculateCable(intResult, ArrKeibuData(intMaxCnt).Value, ArrKeibuData(intMaxCnt).Value2, Trim(ArrKeibuData(intMaxCnt).Name), ArrTanmat, ArrTeikakuF1, ArrTeikakuF2, TeikakuA, ArrTanraku, ArrKyouyou, ArrSukeru, longHasu, TanHasu, strTanMat, Kasan, KasanA)
                ArrKeibuData(intMaxCnt).Status = CShort(intResult)
            Next
        Else
            Call GetSpreadData()
        End If
    End Sub

    ''' <summary>
    ''' Sets filtered to True as soon as any of columns 0 to 5 has a filter applied, testing them in
    ''' column order.
    ''' </summary>
    Private Sub IsSheetFiltered(ByRef filtered As Boolean)
        If Sheet.RowFilter.IsFiltered(0) Then
            filtered = True
        ElseIf Sheet.RowFilter.IsFiltered(1) Then
            filtered = True
        ElseIf Sheet.RowFilter.IsFiltered(2) Then
            filtered = True
        ElseIf Sheet.RowFilter.IsFiltered(3) Then
            filtered = True
        ElseIf Sheet.RowFilter.IsFiltered(4) Then
            filtered = True
        ElseIf Sheet.RowFilter.IsFiltered(5) Then
            filtered = True
        Else
            filtered = False
        End If
    End Sub

#End Region

End Class
