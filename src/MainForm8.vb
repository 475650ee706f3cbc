' Loads a delimited text file into a Spread grid. Button1 puts the picked path in TextBox1.
' Button2 reads every line, splits it with getList and writes the fields into one row each, while
' it advances a progress bar and a line counter. The form's Tag serves as a busy flag that
' FormClosing checks before it allows a close.
Imports VB = Microsoft.VisualBasic

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports FarPoint.Excel
Partial Public Class MainForm8

    '共通宣言

    Dim printcount As Integer
    Const OLD_ALSTOCK_BASE0301COLOR = "ＡＬ歩留表ｽﾃﾝｶﾗｰ）"
    Const OLD_ALSTOCK_BASE0301 = "ＡＬ歩留表（ﾌﾞﾗｯｸ）"
    Const OLD_HASAMIKOMIZAI_PARTS_LIST_OTR = "障子集成材製品寸法一覧"

    '条件
    Private gcstCarType As Short

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Splits setstring on a separator character, and a quote character switches off splitting
    ''' until the next quote. For example, with S as the separator and Q as the quote, "aSQbScQ"
    ''' yields field 1 "a" and field 2 "bSc", so rtncnt is 2.
    ''' </summary>
    Private Sub getList(ByRef setstring As String, ByRef set_list() As String, ByRef rtncnt As Integer)
        Dim nowval As String
        Dim ch As String
        Dim ibuflen As Integer
        Dim outbuf As String
        Dim i As Integer
        Dim flg As Integer
        rtncnt = 0
        ' Appending one separator makes the loop emit the last field too. An empty line therefore
        ' gives one empty field.
        nowval = setstring & CStr(StringTable.ReadText160Length2())
        ibuflen = Len(nowval)
        outbuf = ""
        flg = 0
        For i = 1 To ibuflen
            ch = Mid(nowval, i, 1)
            ' The quote character only toggles flg and is never copied into a field.
            If ch = CStr(StringTable.ReadText3148Length2()) Then
                If flg = 0 Then
                    flg = 1
                Else
                    flg = 0
                End If
            ElseIf ch = CStr(StringTable.ReadText160Length2()) Then
                If flg = 0 Then
                    rtncnt = rtncnt + 1
                    ' Fields start at index 1, so the caller has to size set_list to at least the
                    ' field count plus one.
                    set_list(rtncnt) = outbuf
                    outbuf = ""
                Else
                    outbuf = outbuf & ch
                End If
            Else
                outbuf = outbuf & Mid(nowval, i, 1)
            End If
        Next i
    End Sub

    Private Sub MainForm8_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
            Handles Me.FormClosing
        ' A non-empty Tag blocks every close, including the ones from Escape and Button3, because
        ' both go through Close.
        If Me.Tag.ToString() <> "" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub MainForm8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                Call AppSettings.ShowHelp()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            TextBox1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ' Reads the file in TextBox1 into the grid, one line a row and one field a column. Tag stays
    ' set while it reads, so the form cannot be closed in between.
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim sheet As SheetView = FpSpread1.ActiveSheet
        Dim lines() As String
        Dim setstring As String
        Dim set_list() As String
        Dim rtncnt As Integer
        Dim i As Integer
        Dim j As Integer

        Me.Tag = CStr(StringTable.ReadText8788Length8())
        Try
            lines = System.IO.File.ReadAllLines(TextBox1.Text)
            ' Setting RowCount to zero first clears rows left over from an earlier file before the
            ' new size is set.
            sheet.RowCount = 0
            sheet.RowCount = lines.Length
            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = lines.Length
            ProgressBar1.Value = 0
            For i = 0 To lines.Length - 1
                setstring = lines(i)
                ' A line of n characters holds at most n + 1 fields.
                ReDim set_list(Len(setstring) + 1)
                getList(setstring, set_list, rtncnt)
                ' The column count only grows, so columns from an earlier, wider file stay in the
                ' grid.
                If rtncnt > sheet.ColumnCount Then sheet.ColumnCount = rtncnt
                For j = 1 To rtncnt
                    sheet.Cells(i, j - 1).Text = set_list(j)
                Next j
                ProgressBar1.Value = i + 1
                TextBox2.Text = CStr(i + 1)
                ' Lets the grid and the bar repaint; a close asked for meanwhile is refused.
                Application.DoEvents()
            Next i
        Finally
            ' Finally clears the flag even when reading throws, so a failed read does not leave
            ' the form impossible to close.
            Me.Tag = ""
        End Try
    End Sub
End Class
