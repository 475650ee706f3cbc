Imports Microsoft.Win32


Partial Friend Class MainForm7
    Dim GridContextMenu As ContextMenuStrip
    Dim comb As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
    Dim combIP As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
    Dim Arr_Item() As String
    Dim iMaxYCnt As Integer
    Dim ARR_RATE(,) As String
    Dim MovePastex As Boolean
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


    'ESC KEY 기능 **************************************************************************
    Private Sub MainForm7_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        AppSettings.SaveFormSetting(Me.Name, StringTable.ReadText5474Length22(), Me.WindowState.ToString())
        ' The position is saved only in the Normal state, so a maximized or minimized window does
        ' not overwrite the stored restore bounds.
        If Me.WindowState = FormWindowState.Normal Then AppSettings.SaveFormSetting(Me.Name, StringTable.ReadText5208Length16(), AppSettings.GetFormPosition(Me))
    End Sub


    Private Sub Form_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.F1 Then
            Call HELP_display()
        ElseIf KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub


    '***********************************************************************************

    Public Sub ReplaceSelectedRows(ByVal sheet As FarPoint.Win.Spread.SheetView)
        Dim ttrow1 As Integer
        Dim ttrow2 As Integer

        ' Anchor and lead can be in either order, so start at the smaller one and count both ends:
        ' anchor 7, lead 3 gives start 3, count 5.
        If sheet.Models.Selection.AnchorRow < sheet.Models.Selection.LeadRow Then
            ttrow1 = sheet.Models.Selection.AnchorRow
            ttrow2 = sheet.Models.Selection.LeadRow - ttrow1 + 1
        Else
            ttrow1 = sheet.Models.Selection.LeadRow
            ttrow2 = sheet.Models.Selection.AnchorRow - ttrow1 + 1
        End If
        sheet.RemoveRows(ttrow1, ttrow2)
        ' Adds as many blank rows at index 1000 as were removed, so the sheet keeps its row count.
        sheet.AddUnboundRows(1000, ttrow2)
        ' Counts as an edit, the same as a paste or cell change.
        MovePastex = True
    End Sub



    Private Sub SpreadView_ClipboardPasted(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles SpreadView.ClipboardPasted
        MovePastex = True
    End Sub


    Private Sub SheetView_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles SheetView.CellChanged
        MovePastex = True
    End Sub



End Class
