''' <summary>
''' Grid entry form with code, name, value and count in columns 0 to 3. saCrt_Data is the 1-based
''' row buffer passed to GridCalculator for reading and writing.
''' </summary>
Friend Class MainForm6
    Dim cls_CleanupForm As CleanupForm
    Dim cls_MainForm5 As MainForm5
    ''' <summary>
    ''' Cleared while Shown fills the grid and set again once loading ends. Spread_LeaveCell
    ''' recalculates only while it is True, and clears it during its own work so that a nested
    ''' LeaveCell does nothing.
    ''' </summary>
    Dim sw_ReadEvent As Boolean
    ''' <summary>
    ''' When True, FormClosing returns at once and opens no further form.
    ''' </summary>
    Dim sw_GridDataClear As Boolean
    ''' <summary>
    ''' Button1 sets this before Close, after it has already shown CleanupForm. FormClosing then
    ''' returns early, so MainForm5 is not opened as well.
    ''' </summary>
    Dim sw_LeaveCell As Boolean
    ''' <summary>
    ''' Column 1 gets this cell type in Load, where its items are filled from the master name list.
    ''' Because it is editable, a name outside the list can still be typed; Input_Check catches that
    ''' case.
    ''' </summary>
    Dim ComboBoxCellType1 As New FarPoint.Win.Spread.CellType.ComboBoxCellType

    Dim Combo_bk(-1, -1) As String
    Dim Combo_unit(-1, -1) As String

    ''' <summary>
    ''' Set by cell edits, inserts, deletes and Lineup, and cleared at the end of loading. Button1
    ''' and Button2 OR it into AppSettings.DataChanged after writing, so a change recorded earlier
    ''' is never reset to False there.
    ''' </summary>
    Dim sw_DataChange As Boolean
    Dim Cur_by_Width() As Single
    Dim Pre_by_Width() As Single
    ''' <summary>
    ''' A 1-based list of master names with slot 0 unused, filled by ReadMasterList. Cur_by_Max_Rcnt
    ''' holds how many slots are used. Input_Check looks up names in slots 1 to that count.
    ''' </summary>
    Dim Cur_by_Col() As String
    Dim Cur_by_Max_Rcnt As Integer

    Dim Cur_Width() As Single
    Dim Pre_Width() As Single
    Dim Cur_Col() As String
    ''' <summary>
    ''' The number of used entries in saCrt_Data. Table reads set it, and Collect_Rows and
    ''' Collect_Filtered_Rows set it before a write.
    ''' </summary>
    Dim Cur_Max_Rcnt As Integer

    ''' <summary>
    ''' Entry 0 is never filled. Collect_Rows and Collect_Filtered_Rows reset the array to just that
    ''' slot and grow it by one for each collected row.
    ''' </summary>
    Dim saCrt_Data() As GridCalculator.GridRow

    Dim strSORT_COLUMN1 As String
    Dim strSORT_COLUMN2 As String
    Dim strSORT_KEY1 As String
    Dim strSORT_KEY2 As String
    Dim strSORT_NA As String
    Dim strSORT_Level As String

    ''' <summary>
    ''' FormClosing opens a follow-on form only when this is not 1.
    ''' </summary>
    Dim MenuNo As Integer

    Dim sUse_Item As String
    ''' <summary>
    ''' saToName and the width, price, rate and date fields around it are handed, in the same order,
    ''' to every CalculateCable call in this form. No code in this form assigns any of them
    ''' directly.
    ''' </summary>
    Dim saToName(-1) As String
    Dim sUnitPrice As Single
    Dim sUnitPrice2 As Single
    Dim sUnitType As String
    Dim iVat_Rate As Single
    Dim iProfit_Rate As Single
    Dim iPer_Int As Integer
    Dim sGuTerm_Prc As String
    Dim iGuTerm_Cnt As Integer
    Dim sAutoDate As Single
    Dim sCopyNo As Integer

    Dim cls_MainForm3 As MainForm3
    Dim cls_MainForm As MainForm
    ''' <summary>
    ''' Set after the debug path of Button1 has shown MainForm4. FormClosing then opens MainForm3
    ''' instead of MainForm.
    ''' </summary>
    Dim sw_Report_Shown As Boolean
    ''' <summary>
    ''' Updated only by Spread_AutoFilteredColumn in debug mode. When True, Button3 prints the
    ''' filtered-in rows instead of scanning the sheet from the top.
    ''' </summary>
    Dim sw_Filtered As Boolean

    ''' <summary>
    ''' The Load, KeyDown and Print menu handlers are attached here; the remaining events use
    ''' Handles clauses.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        AddHandler Me.Load, AddressOf MainForm6_Load
        AddHandler Me.KeyDown, AddressOf MainForm6_KeyDown
        AddHandler PrintToolStripMenuItem.Click, AddressOf PrintToolStripMenuItem_Click

    End Sub

    ''' <summary>
    ''' Takes MenuNo from the menu chosen in MainForm3, offers the master list names in column 1 and
    ''' restores the window.
    ''' </summary>
    Private Sub MainForm6_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Read once at load. FormClosing later uses it to decide which form, if any, follows this
        ' one.
        MenuNo = AppSettings.SelectedMenu

        ' Cur_by_Col is 1-based, as Input_Check reads it; the combo takes the names without slot 0.
        Dim saRates(,) As String = Nothing
        ' Returns the number of names and fills Cur_by_Col from slot 1. saRates is filled too but
        ' not used afterwards. With 3 names, slots 1 to 3 are copied into saItems(0) to
        ' saItems(2).
        Cur_by_Max_Rcnt = GridCalculator.ReadMasterList(Cur_by_Col, saRates)
        ' With a count of 0 this declares saItems(-1), an empty array, so the combo has no items
        ' and the copy is skipped.
        Dim saItems(Cur_by_Max_Rcnt - 1) As String
        If Cur_by_Max_Rcnt > 0 Then
            Array.Copy(Cur_by_Col, 1, saItems, 0, Cur_by_Max_Rcnt)
        End If
        ComboBoxCellType1.Items = saItems
        ComboBoxCellType1.Editable = True
        SheetView.Columns(1).CellType = ComboBoxCellType1

        ' The same two setting keys are written by FormClosed, so the window state and bounds
        ' saved there are restored here.
        AppSettings.RestoreForm(Me, StringTable.ReadText5474Length22(), StringTable.ReadText5208Length16())

    End Sub

    ''' <summary>
    ''' Loads the table into the grid only when Tag matches a particular StringTable text. Tag is
    ''' cleared afterwards, so a later Shown does not reload. Layout is suspended so that thousands
    ''' of cell writes do not each repaint.
    ''' </summary>
    Private Sub MainForm6_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Cursor = Cursors.WaitCursor

        Spread.SuspendLayout()

        Dim iColCnt As Integer
        Dim iResult As Integer

        If Me.Tag.ToString = StringTable.ReadText8788Length8() Then

            ' Keeps Spread_LeaveCell from recalculating while cells are written by code.
            sw_ReadEvent = False

            Dim iRowCnt As Integer
            Dim iColorCnt As Integer
            Dim iColorCnt2 As Integer
            Dim iMode As Integer

            If MainForm._debugMode Then
                iMode = 0
                ' Mode 0 is passed when reading. Button1 and Button2 pass 1 when writing back the
                ' collected rows.
                GridCalculator.FilterTableFileIO(iMode, Cur_Max_Rcnt, saCrt_Data, Nothing)

                For iRowCnt = 1 To Cur_Max_Rcnt

                    For iColCnt = 0 To SheetView.ColumnCount - 1
                        Select Case iColCnt
                            Case 0
                                ' Buffer entry iRowCnt goes to sheet row iRowCnt - 1, so entry 1
                                ' fills row 0. Code is trimmed because Collect_Rows pads it to 32
                                ' characters with LSet.
                                SheetView.Cells(iRowCnt - 1, iColCnt).Text = Trim(saCrt_Data(iRowCnt).Code)
                            Case 1
                                SheetView.Cells(iRowCnt - 1, iColCnt).Text = saCrt_Data(iRowCnt).Name
                            Case 2
                                SheetView.Cells(iRowCnt - 1, iColCnt).Text = CStr(saCrt_Data(iRowCnt).Value)
                            Case 3
                                SheetView.Cells(iRowCnt - 1, iColCnt).Text = CStr(saCrt_Data(iRowCnt).Count)
                        End Select
                    Next

                    ' iResult decides the row colour. The value, the second value and the trimmed
                    ' name come from the buffer, and the remaining arguments are the form's shared
                    ' fields.
                    GridCalculator.CalculateCable(iResult, saCrt_Data(iRowCnt).Value, saCrt_Data(iRowCnt).Value2, Trim(saCrt_Data(iRowCnt).Name), saToName, Cur_by_Width, Pre_by_Width, sUnitPrice, Cur_Width, Pre_Width, Cur_Col, sAutoDate, sUnitPrice2, sUnitType, iVat_Rate, iProfit_Rate)

                    ' A result of 0 skips the colour loop, so the row keeps its current colour. A
                    ' result of -1 paints columns 0 to 3 red, 2 paints them green, and 1 leaves
                    ' them as they are.
                    If iResult <> 0 Then
                        For iColorCnt = 0 To 3
                            Select Case iResult
                                Case 1
                                Case 0
                                    Spread.ActiveSheet.Cells(iRowCnt - 1, iColorCnt).ResetBackColor()
                                Case -1
                                    Spread.ActiveSheet.Cells(iRowCnt - 1, iColorCnt).BackColor = Color.Red
                                Case 2
                                    Spread.ActiveSheet.Cells(iRowCnt - 1, iColorCnt).BackColor = Color.Green
                            End Select
                        Next
                    End If

                Next
            Else
                iMode = 0
                GridCalculator.TableFileIO(iMode, Cur_Max_Rcnt, saCrt_Data, Nothing)
            End If

            ' On a read error the message is shown and the flags are reset. Filling then continues
            ' with whatever Cur_Max_Rcnt and saCrt_Data hold after the failed read.
            If GridCalculator.FileErrorFlg Then
                sw_ReadEvent = True
                sw_DataChange = False
                Me.Tag = ""
                MessageBox.Show(StringTable.TextAt17246Len86(), StringTable.TextAt4266Len32(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' This fill and colour pass runs for both the debug and the normal read.
            For iRowCnt = 1 To Cur_Max_Rcnt

                For iColCnt = 0 To SheetView.ColumnCount - 1
                    Select Case iColCnt
                        Case 0
                            SheetView.Cells(iRowCnt - 1, iColCnt).Text = Trim(saCrt_Data(iRowCnt).Code)
                        Case 1
                            SheetView.Cells(iRowCnt - 1, iColCnt).Text = saCrt_Data(iRowCnt).Name
                        Case 2
                            SheetView.Cells(iRowCnt - 1, iColCnt).Text = CStr(saCrt_Data(iRowCnt).Value)
                        Case 3
                            SheetView.Cells(iRowCnt - 1, iColCnt).Text = CStr(saCrt_Data(iRowCnt).Count)
                    End Select
                Next

                GridCalculator.CalculateCable(iResult, saCrt_Data(iRowCnt).Value, saCrt_Data(iRowCnt).Value2, Trim(saCrt_Data(iRowCnt).Name), saToName, Cur_by_Width, Pre_by_Width, sUnitPrice, Cur_Width, Pre_Width, Cur_Col, sAutoDate, sUnitPrice2, sUnitType, iVat_Rate, iProfit_Rate)

                If iResult <> 0 Then
                    For iColorCnt2 = 0 To 3
                        Select Case iResult
                            Case 1
                            Case 0
                                Spread.ActiveSheet.Cells(iRowCnt - 1, iColorCnt2).ResetBackColor()
                            Case -1
                                Spread.ActiveSheet.Cells(iRowCnt - 1, iColorCnt2).BackColor = Color.Red
                            Case 2
                                Spread.ActiveSheet.Cells(iRowCnt - 1, iColorCnt2).BackColor = Color.Green
                        End Select
                    Next
                End If

            Next

            If MainForm._debugMode Then
                ' In debug mode the sheet is cut to exactly the loaded rows. Otherwise the sheet
                ' keeps its existing row count.
                SheetView.RowCount = Cur_Max_Rcnt
            End If

            sw_ReadEvent = True
            ' Cleared after the fill, so values written by the load itself do not count as user
            ' changes.
            sw_DataChange = False
            Me.Tag = ""

        End If

        Spread.ResumeLayout(True)

        Cursor = Cursors.Default
        System.Windows.Forms.Cursor.Current = Cursors.Default
        ' Resets both the form cursor and the current cursor, then lets pending paint messages run
        ' before the handler returns.
        Application.DoEvents()

    End Sub

    Private Sub MainForm6_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The window state is always saved. Bounds are saved only in the Normal state, so a
        ' maximized or minimized size never replaces the last normal bounds.
        AppSettings.SaveSetting(Me.Name, StringTable.ReadText5474Length22(), Me.WindowState.ToString())

        If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            AppSettings.SaveSetting(Me.Name, StringTable.ReadText5208Length16(), AppSettings.GetFormBounds(Me))
        End If

    End Sub

    ''' <summary>
    ''' F1 shows help and Escape closes through Button4, as the sibling forms handle them. While the
    ''' grid itself is the active control, its PreviewKeyDown has already shown help for F1.
    ''' </summary>
    Private Sub MainForm6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F1
                If Me.ActiveControl IsNot Spread Then AppSettings.ShowHelp()
            Case System.Windows.Forms.Keys.Escape
                Button4.PerformClick()
        End Select

    End Sub

    ''' <summary>
    ''' Chooses the form that follows this one. Early exits cover closes made by Button1's normal
    ''' path or after a grid clear, and MenuNo 1 opens nothing. Debug mode opens MainForm3 after a
    ''' report and MainForm otherwise. The normal case shows MainForm5.
    ''' </summary>
    Private Sub MainForm6_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If sw_GridDataClear = True Then Exit Sub
        If sw_LeaveCell = True Then Exit Sub

        If MenuNo <> 1 Then

            If MainForm._debugMode Then
                If sw_Report_Shown Then
                    cls_MainForm3 = New MainForm3
                    cls_MainForm3.Show()
                    Exit Sub
                End If
                cls_MainForm = New MainForm
                cls_MainForm.Show()
                Exit Sub
            End If

            ' An existing MainForm5 is reused unless it was never created or has been disposed.
            If cls_MainForm5 Is Nothing OrElse cls_MainForm5.IsDisposed Then
                cls_MainForm5 = New MainForm5
            End If
            cls_MainForm5.Show()

        End If

    End Sub

    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click

        Dim frm As MainForm4
        Dim iMode As Integer

        ' The debug path runs no input check. It writes the visible rows through the filter table,
        ' updates it, shows MainForm4 modally, then closes this form. Because sw_Report_Shown is
        ' set, FormClosing opens MainForm3.
        If MainForm._debugMode Then
            Collect_Filtered_Rows()
            iMode = 1
            GridCalculator.FilterTableFileIO(iMode, Cur_Max_Rcnt, saCrt_Data, Nothing)
            GridCalculator.FilterTableUpdate()
            frm = New MainForm4
            frm.ShowDialog()
            frm.Dispose()
            sw_Report_Shown = True
            Me.Close()
            Exit Sub
        End If

        ' With argument 0 a failed check shows its message and moves to the bad cell, and nothing
        ' is written.
        If Not Input_Check(0) Then Exit Sub

        ' Must be set before Close. Otherwise FormClosing would also open MainForm5 on top of
        ' CleanupForm.
        sw_LeaveCell = True
        Collect_Rows()
        iMode = 1
        ' Collect_Rows has just rebuilt the buffer from the grid, and mode 1 writes it back.
        GridCalculator.TableFileIO(iMode, Cur_Max_Rcnt, saCrt_Data, Nothing)
        AppSettings.DataChanged = AppSettings.DataChanged Or sw_DataChange

        If cls_CleanupForm Is Nothing OrElse cls_CleanupForm.IsDisposed Then
            cls_CleanupForm = New CleanupForm
        End If
        cls_CleanupForm.Show()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns to MainForm5. When the data is valid it is saved first. When it is invalid the user
    ''' may leave without saving, or stay and see the error.
    ''' </summary>
    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click

        If MainForm._debugMode Then
            Me.Close()
            Exit Sub
        End If

        ' The first check runs silently (argument 1), so the yes/no question appears before any
        ' error message.
        If Not Input_Check(1) Then
            If MessageBox.Show(StringTable.TextAt10734Len58(), StringTable.TextAt2520Len20(), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                If cls_MainForm5 Is Nothing OrElse cls_MainForm5.IsDisposed Then
                    cls_MainForm5 = New MainForm5
                End If
                cls_MainForm5.Show()
                Me.Close()
                Exit Sub
            End If
            ' Choosing No reruns the check with messages, which shows the first error and focuses
            ' its cell.
            Input_Check(0)
            Exit Sub
        End If

        Collect_Rows()
        GridCalculator.TableFileIO(1, Cur_Max_Rcnt, saCrt_Data, Nothing)
        AppSettings.DataChanged = AppSettings.DataChanged Or sw_DataChange

        If cls_MainForm5 Is Nothing OrElse cls_MainForm5.IsDisposed Then
            cls_MainForm5 = New MainForm5
        End If
        ' When MenuNo is not 1, FormClosing also calls Show on this same MainForm5 instance, which
        ' is still alive.
        cls_MainForm5.Show()
        Me.Close()

    End Sub

    Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click

        ' This shared field is set before the preview form is created.
        PrintPreviewForm._paperCode = 4

        Dim frmPreview As New PrintPreviewForm

        Dim iColMax As Integer = 3
        ' ReDim Preserve can only grow the last dimension, so ItemTable is laid out as (column,
        ' row) with columns 0 to 3 fixed. This ReDim also discards anything left from an earlier
        ' print.
        ReDim GridCalculator.ItemTable(iColMax, 0)

        Dim iRows() As Integer = Nothing
        Dim i As Integer
        Dim j As Integer
        Dim iRowCnt As Integer
        Dim iColCnt As Integer

        ' Filtered printing takes only the rows the filter leaves visible. Unlike the unfiltered
        ' scan, it keeps rows whose code is empty.
        If sw_Filtered Then

            ' With Button1 disabled, ItemTable keeps its single blank row.
            If Button1.Enabled Then
                iRows = SheetView.RowFilter.GetIntersectedFilteredInRows()
                ' Filtered-in row indexes fill ItemTable rows in order. If the filter leaves grid
                ' rows 2 and 5, they become ItemTable rows 0 and 1.
                For i = 0 To iRows.Count() - 1
                    ReDim Preserve GridCalculator.ItemTable(iColMax, i)
                    For j = 0 To iColMax
                        GridCalculator.ItemTable(j, i) = SheetView.Cells(iRows(i), j).Text
                    Next
                Next
            Else
                ReDim Preserve GridCalculator.ItemTable(iColMax, 0)
            End If

            frmPreview.ShowDialog()
            ' Returns here, so the unfiltered scan below does not run after a filtered print.
            Exit Sub

        End If

        ' ItemTable is grown before the empty-code test, so it ends with one blank trailing row.
        ' With three filled rows followed by an empty one, rows 0 to 3 exist and row 3 is blank.
        ' If every row has a code, there is no blank row.
        For iRowCnt = 0 To SheetView.RowCount - 1
            ReDim Preserve GridCalculator.ItemTable(iColMax, iRowCnt)
            If SheetView.Cells(iRowCnt, 0).Text = "" Then
                Exit For
            End If
            For iColCnt = 0 To iColMax
                GridCalculator.ItemTable(iColCnt, iRowCnt) = SheetView.Cells(iRowCnt, iColCnt).Text
            Next
        Next

        frmPreview.ShowDialog()

    End Sub

    ''' <summary>
    ''' The File menu's Print does what Button3 does.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Button3_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Escape reaches this handler through PerformClick. Close then runs FormClosing, which picks
    ''' the next form.
    ''' </summary>
    Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' The context menu versions of the Edit menu's cut, copy and paste, acting on the active
    ''' sheet.
    ''' </summary>
    Private Sub ContextCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Spread.ActiveSheet.ClipboardCut()

    End Sub

    Private Sub ContextCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Spread.ActiveSheet.ClipboardCopy()

    End Sub

    Private Sub ContextPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Spread.ActiveSheet.ClipboardPaste()

    End Sub

    ''' <summary>
    ''' Unlike InsertToolStripMenuItem_Click and DeleteToolStripMenuItem_Click, these two context
    ''' handlers do not test SpreadsheetForm._isBusy.
    ''' </summary>
    Private Sub InsertRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Spread_Cell_Insert(SheetView)

    End Sub

    Private Sub DeleteRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Spread_Cell_Delete(SheetView)

    End Sub

    ''' <summary>
    ''' Inserts as many blank rows as are selected, starting at the top selected row. Anchor and
    ''' lead may be in either order; anchor 7 and lead 4 give start 4 and count 4.
    ''' </summary>
    Private Sub Spread_Cell_Insert(ByVal sheet As FarPoint.Win.Spread.SheetView)

        Dim iStartRow As Integer
        Dim bInsert As Boolean
        Dim iRowCount As Integer

        If sheet.Models.Selection.AnchorRow < sheet.Models.Selection.LeadRow Then
            iStartRow = sheet.Models.Selection.AnchorRow
            iRowCount = sheet.Models.Selection.LeadRow - iStartRow + 1
        Else
            iStartRow = sheet.Models.Selection.LeadRow
            iRowCount = sheet.Models.Selection.AnchorRow - iStartRow + 1
        End If

        Dim i As Integer
        For i = 1 To iRowCount
            ' Inserting pushes the bottom rows off the sheet, so rows 6000 - iRowCount to 5999 are
            ' checked for a code. For a 3-row insert that is rows 5997 to 5999. The first one that
            ' has a code shows a message and refuses the insert.
            If SheetView.Cells(6000 - i, 0).Text <> "" Then
                MessageBox.Show(StringTable.TextAt19794Len62(), StringTable.TextAt2520Len20(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                bInsert = False
                Exit For
            Else
                bInsert = True
            End If
        Next

        If bInsert Then
            ' After the rows are added, the rows pushed to index 6000 and beyond are removed. A
            ' sheet that had 6000 rows keeps that length.
            sheet.AddUnboundRows(iStartRow, iRowCount)
            sheet.RemoveRows(6000, iRowCount)
        End If

        sw_DataChange = True

    End Sub

    ''' <summary>
    ''' Removes the selected rows. The range comes from the anchor and lead rows the same way as in
    ''' Spread_Cell_Insert.
    ''' </summary>
    Private Sub Spread_Cell_Delete(ByVal sheet As FarPoint.Win.Spread.SheetView)

        Dim iStartRow As Integer
        Dim iRowCount As Integer

        If sheet.Models.Selection.AnchorRow < sheet.Models.Selection.LeadRow Then
            iStartRow = sheet.Models.Selection.AnchorRow
            iRowCount = sheet.Models.Selection.LeadRow - iStartRow + 1
        Else
            iStartRow = sheet.Models.Selection.LeadRow
            iRowCount = sheet.Models.Selection.AnchorRow - iStartRow + 1
        End If

        sheet.RemoveRows(iStartRow, iRowCount)
        ' Blank rows equal in number to those removed are added back at the sheet's end, mirroring
        ' the trim in Spread_Cell_Insert.
        sheet.AddUnboundRows(sheet.RowCount, iRowCount)

        sw_DataChange = True

    End Sub

    ''' <summary>
    ''' Sorts the filled rows by the major number of the name, then by its minor number. Rows with
    ''' identical names are ordered by code text.
    ''' </summary>
    Private Sub Lineup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        sw_DataChange = True

        Dim sMajorI As String
        Dim sMajorJ As String
        Dim sMinorI As String
        Dim sMinorJ As String

        Dim i As Integer
        Dim iBlankRow As Integer = 0
        Dim j As Integer

        Dim sTextI As String
        Dim sTextJ As String

        ' The sort range ends at the first row with a blank name. If there is no such row, iBlankRow
        ' stays 0 and nothing is sorted. Rows below the blank row are left in place even if they
        ' hold data.
        For i = 0 To SheetView.Rows.Count - 1

            If Trim(SheetView.Cells(i, 1).Text) = "" Then
                iBlankRow = i
                Exit For
            End If

        Next

        ' Exchange sort over rows 0 to iBlankRow - 1. Every column's text is swapped, but cell
        ' colors stay at their row positions.
        For i = 0 To iBlankRow

            For j = i + 1 To iBlankRow - 1

                ' MajorNumber and MinorNumber take parts of the name, and Val turns each into a
                ' number. Text without a leading number becomes 0.
                sMajorI = CStr(Val(AppSettings.MajorNumber(SheetView.Cells(i, 1).Text)))
                sMajorJ = CStr(Val(AppSettings.MajorNumber(SheetView.Cells(j, 1).Text)))
                sMinorI = CStr(Val(AppSettings.MinorNumber(SheetView.Cells(i, 1).Text)))
                sMinorJ = CStr(Val(AppSettings.MinorNumber(SheetView.Cells(j, 1).Text)))

                ' And binds tighter than Or. Rows swap when the major number is greater, or when
                ' the majors are equal and the minor is greater. Majors 2 and 2 with minors 5 and
                ' 3 swap; majors 1 and 2 do not.
                If Val(sMajorI) > Val(sMajorJ) Or Val(sMajorI) = Val(sMajorJ) And Val(sMinorI) > Val(sMinorJ) Then

                    For X As Integer = 0 To SheetView.ColumnCount - 1

                        sTextI = SheetView.Cells(i, X).Text
                        sTextJ = SheetView.Cells(j, X).Text

                        SheetView.Cells(i, X).Text = sTextJ
                        SheetView.Cells(j, X).Text = sTextI

                    Next

                ElseIf SheetView.Cells(i, 1).Text = SheetView.Cells(j, 1).Text AndAlso SheetView.Cells(i, 0).Text > SheetView.Cells(j, 0).Text Then

                    For X As Integer = 0 To SheetView.ColumnCount - 1

                        sTextI = SheetView.Cells(i, X).Text
                        sTextJ = SheetView.Cells(j, X).Text

                        SheetView.Cells(i, X).Text = sTextJ
                        SheetView.Cells(j, X).Text = sTextI

                    Next

                End If

            Next

        Next

        sw_DataChange = True

    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click

        Spread.ActiveSheet.ClipboardCut()

    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click

        Spread.ActiveSheet.ClipboardCopy()

    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click

        Spread.ActiveSheet.ClipboardPaste()

    End Sub

    ''' <summary>
    ''' Ignored while SpreadsheetForm._isBusy is True.
    ''' </summary>
    Private Sub InsertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertToolStripMenuItem.Click

        If SpreadsheetForm._isBusy = True Then Exit Sub

        Spread_Cell_Insert(SheetView)

    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click

        If SpreadsheetForm._isBusy = True Then Exit Sub

        Spread_Cell_Delete(SheetView)

    End Sub

    Private Sub LineupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineupToolStripMenuItem.Click

        Lineup_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Makes two passes and stops at the first failure. First, no row may have a blank code while
    ''' any other cell in it holds text. Then every row with a code needs a listed name, a value
    ''' above 0 and a count from 1 to 32767. With iNoMsg 0 the message is shown and the bad cell is
    ''' activated. Returns False on any failure.
    ''' </summary>
    Private Function Input_Check(Optional ByVal iNoMsg As Integer = 0) As Boolean

        Dim iFocusCol As Integer

        If IsNothing(iNoMsg) Then
            iNoMsg = 0
        End If

        Dim bResult As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim sMsg As String = ""

        bResult = True
        j = 0

        Dim iFocusRow As Integer

        ' Exit For leaves iFocusRow at the failing row; the message code uses it to place the
        ' active cell.
        For iFocusRow = 0 To SheetView.Rows.Count - 1
            If SheetView.Cells(iFocusRow, 0).Text.Trim() = "" Then
                For iFocusCol = 1 To SheetView.ColumnCount - 1
                    If SheetView.Cells(iFocusRow, iFocusCol).Text.Trim() <> "" Then
                        ' Focuses the code column, the cell that is missing, instead of the filled
                        ' cell that was found.
                        iFocusCol = 0
                        sMsg = StringTable.DecodeTextAt19276Len36()
                        Exit For
                    End If
                Next
                If sMsg <> "" Then Exit For
            End If
        Next

        If sMsg = "" Then

            For iFocusRow = 0 To SheetView.Rows.Count - 1
                If SheetView.Cells(iFocusRow, 0).Text.Trim() <> "" Then

                    If SheetView.Cells(iFocusRow, 1).Text.Trim() = "" Then
                        iFocusCol = 1
                        sMsg = StringTable.DecodeTextAt13530Len34()
                        Exit For
                    End If

                    ' The trimmed cell text is compared with each master name exactly as stored. A
                    ' match exits with i at most Cur_by_Max_Rcnt; no match leaves i one past it,
                    ' so with 3 names i ends at 4.
                    For i = 1 To Cur_by_Max_Rcnt
                        If SheetView.Cells(iFocusRow, 1).Text.Trim() = Cur_by_Col(i) Then
                            Exit For
                        End If
                    Next

                    If i > Cur_by_Max_Rcnt Then
                        iFocusCol = 1
                        sMsg = StringTable.DecodeTextAt13216Len44()
                        Exit For
                    End If

                    ' Val reads only a leading number. "12abc" passes as 12, while "abc", an empty
                    ' cell or a negative value fails.
                    If Val(SheetView.Cells(iFocusRow, 2).Text) <= 0 Then
                        iFocusCol = 2
                        sMsg = StringTable.DecodeTextAt12710Len50()
                        Exit For
                    End If

                    ' Counts above Short.MaxValue, 32767, are refused. A count of 40000 fails
                    ' here.
                    If Val(SheetView.Cells(iFocusRow, 3).Text) <= 0 Or Val(SheetView.Cells(iFocusRow, 3).Text) > Short.MaxValue Then
                        iFocusCol = 3
                        sMsg = StringTable.DecodeTextAt15688Len50()
                        Exit For
                    End If

                End If
            Next

        End If

        If sMsg <> "" Then
            bResult = False
            If iNoMsg = 0 Then
                MessageBox.Show(sMsg, StringTable.TextAt2520Len20(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Spread.ActiveSheet.SetActiveCell(iFocusRow, iFocusCol)
                Spread.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
            End If
        End If

        Return bResult

    End Function

    ''' <summary>
    ''' Rebuilds saCrt_Data from the top of the sheet and stops at the first row whose code is
    ''' exactly empty; rows after it are not read. If rows 0 and 1 are filled and row 2 is empty,
    ''' Cur_Max_Rcnt becomes 2.
    ''' </summary>
    Private Sub Collect_Rows()

        Dim iResult As Integer

        Cur_Max_Rcnt = 0
        ReDim saCrt_Data(0)

        Dim iColCnt As Integer
        Dim iRowCnt As Integer

        For iRowCnt = 0 To SheetView.Rows.Count - 1

            For iColCnt = 0 To SheetView.Columns.Count - 1

                If iColCnt = 0 Then
                    If SheetView.Cells(iRowCnt, iColCnt).Text = "" Then
                        Exit Sub
                    End If
                    Cur_Max_Rcnt = Cur_Max_Rcnt + 1
                    ReDim Preserve saCrt_Data(Cur_Max_Rcnt)
                    ' RowNo records the 1-based grid row, so sheet row 0 is stored as 1.
                    saCrt_Data(Cur_Max_Rcnt).RowNo = CShort(CShort(iRowCnt) + 1)
                    saCrt_Data(Cur_Max_Rcnt).Flag = 0
                End If

                Select Case iColCnt
                    Case 0
                        ' LSet pads or cuts the text to 32 characters; Shown trims the code again
                        ' on load.
                        saCrt_Data(Cur_Max_Rcnt).Code = LSet(SheetView.Cells(iRowCnt, iColCnt).Text, 32)
                    Case 1
                        saCrt_Data(Cur_Max_Rcnt).Name = LSet(SheetView.Cells(iRowCnt, iColCnt).Text, 32)
                    Case 2
                        ' Value and count go through Val, as Input_Check reads them, so only a
                        ' leading number counts and non-numeric text becomes 0. CountOf cuts a
                        ' count to what a Short holds; Input_Check refuses a larger count before a
                        ' save, but the debug path runs no check.
                        saCrt_Data(Cur_Max_Rcnt).Value = CSng(Val(SheetView.Cells(iRowCnt, iColCnt).Text))
                    Case 3
                        saCrt_Data(Cur_Max_Rcnt).Count = GridCalculator.CountOf(SheetView.Cells(iRowCnt, iColCnt).Text)
                End Select

            Next

            GridCalculator.CalculateCable(iResult, saCrt_Data(Cur_Max_Rcnt).Value, saCrt_Data(Cur_Max_Rcnt).Value2, Trim(saCrt_Data(Cur_Max_Rcnt).Name), saToName, Cur_by_Width, Pre_by_Width, sUnitPrice, Cur_Width, Pre_Width, Cur_Col, sAutoDate, sUnitPrice2, sUnitType, iVat_Rate, iProfit_Rate)
            ' CalculateCable's result is kept with each row as its status.
            saCrt_Data(Cur_Max_Rcnt).Status = CShort(iResult)

        Next

    End Sub

    ''' <summary>
    ''' In the value and count columns, a cell whose text equals a particular StringTable text is
    ''' emptied. Any change in any column marks the data as changed.
    ''' </summary>
    Private Sub SheetView_CellChanged(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.SheetViewEventArgs) Handles SheetView.CellChanged

        If SheetView.ActiveColumnIndex = 2 Then
            If SheetView.ActiveCell.Text = StringTable.ReadText3Length2() Then
                SheetView.ActiveCell.Text = Nothing
            End If
        ElseIf SheetView.ActiveColumnIndex = 3 Then
            If SheetView.ActiveCell.Text = StringTable.ReadText3Length2() Then
                SheetView.ActiveCell.Text = Nothing
            End If
        End If

        sw_DataChange = True

    End Sub

    ''' <summary>
    ''' Whether the paste is marked handled depends only on whether a cell editor is open.
    ''' </summary>
    Private Sub Spread_ClipboardPasting(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles Spread.ClipboardPasting

        If Spread.EditMode = True Then
            e.Handled = True
        Else
            e.Handled = False
        End If

    End Sub

    ''' <summary>
    ''' F2 opens the editor with replace mode off, so the existing text is kept for editing. Replace
    ''' mode is then switched back on for later edits. Escape cancels an open edit. This handler
    ''' also serves the editing control's KeyDown.
    ''' </summary>
    Private Sub Spread_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Spread.KeyDown

        Select Case e.KeyCode

            Case System.Windows.Forms.Keys.F2
                Spread.EditModeReplace = False
                Spread.StartCellEditing(e, False)
                Spread.EditModeReplace = True
            Case System.Windows.Forms.Keys.Escape
                If Spread.EditMode = True Then
                    Spread.CancelCellEditing()
                End If
        End Select

    End Sub

    Private Sub Spread_EditModeOn(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Spread.EditModeOn

        ' Attached when editing starts and removed when it ends, so the same handler is never
        ' added twice to an editing control.
        AddHandler Spread.EditingControl.KeyDown, AddressOf Spread_KeyDown

    End Sub

    Private Sub Spread_EditModeOff(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Spread.EditModeOff

        RemoveHandler Spread.EditingControl.KeyDown, AddressOf Spread_KeyDown

    End Sub

    Private Sub Spread_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles Spread.LeaveCell

        Dim iResult As Integer

        ' Re-evaluates only when leaving the value column, after loading has finished, and only
        ' when the cell being left is not blank. sw_ReadEvent is cleared during the call so a
        ' nested LeaveCell does nothing.
        If sw_ReadEvent AndAlso SheetView.ActiveColumnIndex = 2 AndAlso Trim(SheetView.Cells(SheetView.ActiveRowIndex, SheetView.ActiveColumnIndex).Text) <> "" Then

            sw_ReadEvent = False

            ' The row is evaluated from the grid itself. The value is read with Val, 0 is passed
            ' as the second value, and the name is trimmed. Unlike during loading, a result of 0
            ' here resets the row's colours.
            GridCalculator.CalculateCable(iResult, CSng(Val(SheetView.Cells(SheetView.ActiveRowIndex, 2).Text)), 0, Trim(SheetView.Cells(SheetView.ActiveRowIndex, 1).Text), saToName, Cur_by_Width, Pre_by_Width, sUnitPrice, Cur_Width, Pre_Width, Cur_Col, sAutoDate, sUnitPrice2, sUnitType, iVat_Rate, iProfit_Rate)

            Dim iColCnt As Integer
            For iColCnt = 0 To 3
                Select Case iResult
                    Case 1
                    Case 0
                        Spread.ActiveSheet.Cells(SheetView.ActiveRowIndex, iColCnt).ResetBackColor()
                    Case -1
                        Spread.ActiveSheet.Cells(SheetView.ActiveRowIndex, iColCnt).BackColor = Color.Red
                    Case 2
                        Spread.ActiveSheet.Cells(SheetView.ActiveRowIndex, iColCnt).BackColor = Color.Green
                End Select
            Next

            sw_ReadEvent = True

        End If

    End Sub

    ''' <summary>
    ''' Collects only the rows the active filter leaves visible. It stops at the first visible row
    ''' whose code is empty.
    ''' </summary>
    Private Sub Collect_Filtered_Rows()

        Dim bFiltered As Boolean
        Dim iResult As Integer

        Check_Filter(bFiltered)

        ' With no filter active, every row is visible, so all rows are collected as Collect_Rows
        ' does.
        If bFiltered Then

            Dim iColCnt As Integer
            Dim i As Integer
            Dim iRows() As Integer = SheetView.RowFilter.GetIntersectedFilteredInRows()

            Cur_Max_Rcnt = 0
            ReDim saCrt_Data(0)

            For i = 0 To iRows.Count() - 1

                For iColCnt = 0 To SheetView.Columns.Count - 1

                    If iColCnt = 0 Then
                        If SheetView.Cells(iRows(i), iColCnt).Text = "" Then
                            Exit Sub
                        End If
                        Cur_Max_Rcnt = Cur_Max_Rcnt + 1
                        ReDim Preserve saCrt_Data(Cur_Max_Rcnt)
                        ' RowNo is the position among the collected rows, not the grid row. If
                        ' grid rows 3 and 8 are visible, they are stored with RowNo 1 and 2.
                        saCrt_Data(Cur_Max_Rcnt).RowNo = CShort(Cur_Max_Rcnt)
                    End If

                    Select Case iColCnt
                        Case 0
                            saCrt_Data(Cur_Max_Rcnt).Code = LSet(SheetView.Cells(iRows(i), iColCnt).Text, 32)
                        Case 1
                            saCrt_Data(Cur_Max_Rcnt).Name = LSet(SheetView.Cells(iRows(i), iColCnt).Text, 32)
                        Case 2
                            saCrt_Data(Cur_Max_Rcnt).Value = CSng(Val(SheetView.Cells(iRows(i), iColCnt).Text))
                        Case 3
                            saCrt_Data(Cur_Max_Rcnt).Count = GridCalculator.CountOf(SheetView.Cells(iRows(i), iColCnt).Text)
                    End Select

                Next

                GridCalculator.CalculateCable(iResult, saCrt_Data(Cur_Max_Rcnt).Value, saCrt_Data(Cur_Max_Rcnt).Value2, Trim(saCrt_Data(Cur_Max_Rcnt).Name), saToName, Cur_by_Width, Pre_by_Width, sUnitPrice, Cur_Width, Pre_Width, Cur_Col, sAutoDate, sUnitPrice2, sUnitType, iVat_Rate, iProfit_Rate)
                saCrt_Data(Cur_Max_Rcnt).Status = CShort(iResult)

            Next

        Else
            Collect_Rows()
        End If

    End Sub

    ''' <summary>
    ''' Reports True if any of columns 0 to 3 has a filter applied.
    ''' </summary>
    Private Sub Check_Filter(ByRef bFiltered As Boolean)

        If SheetView.RowFilter.IsFiltered(0) Then
            bFiltered = True
        ElseIf SheetView.RowFilter.IsFiltered(1) Then
            bFiltered = True
        ElseIf SheetView.RowFilter.IsFiltered(2) Then
            bFiltered = True
        ElseIf SheetView.RowFilter.IsFiltered(3) Then
            bFiltered = True
        Else
            bFiltered = False
        End If

    End Sub

    Private Sub Spread_AutoFilteredColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoFilteredColumnEventArgs) Handles Spread.AutoFilteredColumn

        Dim iRows() As Integer = Nothing

        ' Only debug mode updates sw_Filtered. Outside it the flag stays False and Button3 always
        ' prints from the top of the sheet.
        If MainForm._debugMode Then
            Check_Filter(sw_Filtered)
            If sw_Filtered Then
                iRows = SheetView.RowFilter.GetIntersectedFilteredInRows()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows help for F1 while the grid has focus; MainForm6_KeyDown skips F1 in that case. Escape
    ''' is not acted on here.
    ''' </summary>
    Private Sub Spread_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Spread.PreviewKeyDown

        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F1
                AppSettings.ShowHelp()
            Case System.Windows.Forms.Keys.Escape
        End Select

    End Sub
End Class
