' Builds a read-only grid of parts in which a quantity column is reduced by the amounts recorded
' in per-item inspection files, and lets the user print it or copy it to the clipboard. When the
' form is shown with Tag set to "CalcFlag", the Shown handler loads the parts table and the
' inspection index, then reads one binary record per item. It subtracts that record's values from
' the matching part rows and writes the table into the sheet. Window state and size are saved on
' close and restored on load, and Escape closes the form from both the form and the grid.
Imports FarPoint.Win.Spread.CellType

Public Class MainForm9
    Dim CellMenu As ContextMenuStrip
    Dim ContextMenuCancel As Boolean

    Const MaxCol As Integer = 5
    ''' <summary>
    ''' Sentinel stored in KJLine for entries that must not be subtracted; it uses the Int16
    ''' maximum, the same width as the values read from the record files.
    ''' </summary>
    Const NoLine As Integer = Short.MaxValue

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf MainForm9_Load
    End Sub

    ''' <summary>
    ''' Restores the size saved on close and builds CellMenu, the grid's right-click menu, whose
    ''' one item copies like the Edit menu's.
    ''' </summary>
    Private Sub MainForm9_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        AppSettings.RestoreForm(Me, "WindowState", "FormSize")
        ' Assigning CellMenu to Spread.ContextMenuStrip replaces any menu the grid already had, so
        ' the copy item is the grid's right-click menu.
        CellMenu = GridContextMenu
        CellMenu.Items.Add(CopyMenuItem.Text, Nothing, AddressOf CopyCells_Click)
        Spread.ContextMenuStrip = CellMenu
    End Sub

    Private Sub MainForm9_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '閉じた時にサイズ保存
        AppSettings.SaveSetting(Me.Name, "WindowState", Me.WindowState.ToString)
        If Me.WindowState = FormWindowState.Normal Then
            AppSettings.SaveSetting(Me.Name, "FormSize", GetFormBounds(Me))
        End If

    End Sub

    Private Sub MainForm9_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Starts as an empty array so that UBound(partRows, 2) is -1 when PartsFileIO fills
        ' nothing, and every row loop below then does nothing.
        Dim partRows(-1, -1) As String
        Dim xj As Integer
        Dim kenFile As String
        Dim pf As Ca

        Dim jC As Integer
        Dim f As Integer
        Dim ws(,) As Integer
        Dim p As Integer
        Dim q As Integer
        Dim fg As Integer
        Dim topCount As Integer
        Dim MaxLinSu As Integer
        Dim dataNum As Integer
        Dim KJData() As String = Nothing
        Dim JyutyuLast() As Single = Nothing
        Dim SeizoLast(,) As Single = Nothing
        Dim DansaSeizo(,) As Single = Nothing
        Dim KJLine(,) As Integer = Nothing
        Dim KJDataFil(-1, -1) As String
        Dim PtnSu() As Integer = Nothing
        Dim PR As Integer
        Dim kendanFile As String
        Dim NowRow As Integer
        ' Paired with ResumeLayout at the end, which runs whether or not the calculation branch
        ' was taken.
        Spread.SuspendLayout()

        'ファイルから読込み
        If Tag.ToString = "CalcFlag" Then
            PartsFileIO(0, partRows, Nothing)
            KensaTenkenData(0, dataNum, KJData, JyutyuLast, SeizoLast, DansaSeizo, KJLine, KJDataFil, NowRow, PtnSu)

            '項目行のページ数を数える
            MaxLinSu = 0
            ' Row 0 of KJLine holds each item's entry count, and items are numbered from 1; for
            ' counts 3, 7 and 5, MaxLinSu becomes 7, the second bound of ws.
            For f = 1 To dataNum
                If KJLine(0, f) > MaxLinSu Then
                    MaxLinSu = KJLine(0, f)
                End If
            Next f

            '訂正前項目配列作成
            ReDim ws(dataNum, MaxLinSu)

            '読込んだデータから配列作成
            fg = 0
            For p = 1 To dataNum
                '検索するファイル名作成  
                kenFile = SysDir.Drive & SysDir.Root & "kensa\" & SysDir.Data & "ken" & Trim(p) & ".dat"
                kendanFile = SysDir.Drive & SysDir.Root & "kensa\" & SysDir.Data & "kendan" & Trim(p) & ".dat"
                'データファイルが登録、断面ともに無い場合に対応
                If Dir(kendanFile, FileAttribute.Normal) <> "" Then
                    fg = fg + 1
                    xj = FreeFile()
                    Dim fsKENDAN As New IO.FileStream(kendanFile, IO.FileMode.Open, IO.FileAccess.Read)
                    Dim binKENDAN As New IO.BinaryReader(fsKENDAN)
                    ReDim pf.KAJU(1)
                    ReDim pf.KAGE(1)
                    ReDim pf.SKAGE(1)
                    ReDim pf.HEIGHT(1)
                    ReDim pf.SHAGESA(1)
                    ReDim pf.S(1)
                    ' OTop has 3001 slots per row to match the read loop 0 To 3000, and each step
                    ' reads a top value and then a bottom value from the stream, interleaved.
                    ReDim pf.OTop(1, 3000)

                    pf.KAJU(0) = binKENDAN.ReadInt16() '488 input cou
                    pf.KAJU(1) = binKENDAN.ReadInt16() '492 input hus
                    pf.KAGE(0) = binKENDAN.ReadInt16() '496 deg cou
                    pf.KAGE(1) = binKENDAN.ReadInt16() '500 deg hus
                    pf.SKAGE(0) = binKENDAN.ReadInt16() '504 sdeg cou
                    pf.SKAGE(1) = binKENDAN.ReadInt16() '508 sdeg hus
                    pf.HEIGHT(0) = binKENDAN.ReadInt16() '512 haba cou
                    pf.HEIGHT(1) = binKENDAN.ReadInt16() '516 haba hus
                    pf.SHAGESA(0) = binKENDAN.ReadInt16() '520 sg sa cou
                    pf.SHAGESA(1) = binKENDAN.ReadInt16() '524 sg sa hus
                    pf.S(0) = binKENDAN.ReadSingle()           '528 shan seki cou
                    pf.S(1) = binKENDAN.ReadSingle()           '532 shan seki hus
                    pf.SkanagataIDX = binKENDAN.ReadInt16() '536
                    pf.BkanagataIDX = binKENDAN.ReadInt16() '540
                    For PR = 0 To 3000                 '544
                        pf.OTop(0, PR) = binKENDAN.ReadInt16()   'seq top
                        pf.OTop(1, PR) = binKENDAN.ReadInt16()   'seq bom
                    Next
                    pf.JunPaiIDX = binKENDAN.ReadInt16() ': FT_Ca Code     '10544

                    binKENDAN.Close()
                    ' OTop(0, 0) holds the count of top values that follow. With a count of 4,
                    ' OTop(0, 1) to OTop(0, 4) go to ws(p, 1) to ws(p, 4), and ws(p, 0) stays
                    ' zero.
                    topCount = pf.OTop(0, 0)
                    For jC = 1 To topCount
                        ws(p, jC) = pf.OTop(0, jC)
                    Next
                ElseIf Dir(kenFile, FileAttribute.Normal) <> "" Then
                    fg = fg + 1
                    xj = FreeFile()
                    Dim fs As New IO.FileStream(kenFile, IO.FileMode.Open, IO.FileAccess.Read)
                    Dim bin As New IO.BinaryReader(fs)

                    ReDim pf.KAJU(1)
                    ReDim pf.KAGE(1)
                    ReDim pf.SKAGE(1)
                    ReDim pf.HEIGHT(1)
                    ReDim pf.SHAGESA(1)
                    ReDim pf.S(1)
                    ReDim pf.OTop(1, 3000)

                    pf.KAJU(0) = bin.ReadInt16() '488 input cou
                    pf.KAJU(1) = bin.ReadInt16() '492 input hus
                    pf.KAGE(0) = bin.ReadInt16() '496 deg cou
                    pf.KAGE(1) = bin.ReadInt16() '500 deg hus
                    pf.SKAGE(0) = bin.ReadInt16() '504 sdeg cou
                    pf.SKAGE(1) = bin.ReadInt16() '508 sdeg hus
                    pf.HEIGHT(0) = bin.ReadInt16() '512 haba cou
                    pf.HEIGHT(1) = bin.ReadInt16() '516 haba hus
                    pf.SHAGESA(0) = bin.ReadInt16() '520 sg sa cou
                    pf.SHAGESA(1) = bin.ReadInt16() '524 sg sa hus
                    pf.S(0) = bin.ReadSingle()           '528 shan seki cou
                    pf.S(1) = bin.ReadSingle()           '532 shan seki hus
                    pf.SkanagataIDX = bin.ReadInt16() '536
                    pf.BkanagataIDX = bin.ReadInt16() '540
                    For PR = 0 To 3000                 '544
                        pf.OTop(0, PR) = bin.ReadInt16()   'seq top
                        pf.OTop(1, PR) = bin.ReadInt16()   'seq bom
                    Next
                    pf.JunPaiIDX = bin.ReadInt16() ': FT_Ca Code     '10544

                    bin.Close()
                    topCount = pf.OTop(0, 0)
                    For jC = 1 To topCount
                        ws(p, jC) = pf.OTop(0, jC)
                    Next

                End If


                ' The loop includes index 0, whose ws value is never filled, so that entry
                ' subtracts nothing. Entries marked NoLine are skipped.
                For jC = 0 To KJLine(0, p)
                    If KJLine(jC, p) <> NoLine Then
                        For f = 0 To UBound(partRows, 2)
                            ' Only the first part row whose column 0 matches is adjusted, because
                            ' of Exit For. Later rows with the same key are left alone.
                            If partRows(0, f) = KinKensaData(KJDataFil(jC, p), "0", Nothing) Then
                                ' Val turns non-numeric text into 0; a cell holding "10" with
                                ' ws(p, jC) = 3 becomes "7".
                                partRows(Sheet.ColumnCount - 1, f) = CStr(Val(partRows(Sheet.ColumnCount - 1, f)) - ws(p, jC))
                                Exit For
                            End If
                        Next
                    End If
                Next


            Next p
            ' partRows is stored as (column, row), so it is read transposed into the grid.
            With Sheet
                For f = 0 To UBound(partRows, 2)
                    For q = 0 To MaxCol
                        .Cells(f, q).Text = partRows(q, f)
                    Next
                Next
            End With
            ' Clearing Tag records that the calculation has run. Columns 0 to MaxCol are then
            ' locked so the computed values cannot be edited in the grid.
            Me.Tag = ""
            Spread.ActiveSheet.Columns(0).Locked = True
            Spread.ActiveSheet.Columns(1).Locked = True
            Spread.ActiveSheet.Columns(2).Locked = True
            Spread.ActiveSheet.Columns(3).Locked = True
            Spread.ActiveSheet.Columns(4).Locked = True
            Spread.ActiveSheet.Columns(5).Locked = True
        End If

        ' Both the form's cursor and the current cursor are reset, so a wait cursor set by the
        ' caller ends here even when no calculation ran.
        Me.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default

        Spread.ResumeLayout(True)
        ' Lets the grid repaint at once after the suspended layout resumes.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' 閉じる
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' キー操作処理
    ''' </summary>
    Private Sub MainForm9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 opens help, and Escape closes through the same button as a click.
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F1
                AppSettings.ShowHelp()
            Case System.Windows.Forms.Keys.Escape
                CloseButton.PerformClick()
        End Select
    End Sub
    ''' <summary>
    ''' Catches Escape while the grid has focus and sends it to the close button, as the form's
    ''' KeyDown does.
    ''' </summary>
    Private Sub Spread_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Spread.PreviewKeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Escape
                CloseButton.PerformClick()
        End Select
    End Sub

    '部品表印刷
    Private Sub PrintMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintMenuItem.Click
        Dim i As Integer
        Dim n As Integer

        '項目数
        PrintPreviewForm._paperCode = 6

        ' Only the last dimension can grow with ReDim Preserve, so rows are the second index,
        ' matching partRows' (column, row) order.
        ReDim GridCalculator.ItemTable(MaxCol, 0)
        Dim jC As Integer

        '一時部品表をセット
        n = 0
        For i = 0 To Sheet.RowCount - 1
            ' The table is grown before the blank-row test, so it ends with one empty row at the
            ' first row whose column 0 is blank.
            ReDim Preserve GridCalculator.ItemTable(MaxCol, i)
            If Sheet.Cells(i, 0).Text = "" Then Exit For

            For jC = 0 To MaxCol
                GridCalculator.ItemTable(jC, i) = Sheet.Cells(i, jC).Text   '部品情報設定
            Next jC

        Next

        Dim F As New PrintPreviewForm
        '印刷実行
        PrintPreviewForm.ShowDialog()
    End Sub

    Private Sub CopyMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyMenuItem.Click
        Spread.ActiveSheet.ClipboardCopy()
    End Sub
    ''' <summary>
    ''' Handler for the item added to CellMenu on load; it copies the selected cells the same way as
    ''' the Edit menu's Copy.
    ''' </summary>
    Private Sub CopyCells_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        '一時部品表のコピー処理を行う 
        Spread.ActiveSheet.ClipboardCopy()

    End Sub
End Class
