' Partial form class for an entry dialog with a name box, four number boxes and further text,
' combo and list controls. Any tracked control that changes marks the form's data as needing
' refresh, unless the form's Tag matches a stored string. Enter moves focus onward, and the number
' boxes accept only a small set of typed characters. CancelButton_Click first validates silently
' through CheckEntries(1). If the entries are invalid it offers to discard them; if they are valid
' it saves them through SaveEntries, folds RefreshData into AppSettings.DataChanged, and returns
' to the main window.
#Region " Imports "

Imports VB = Microsoft.VisualBasic

#End Region

Partial Class MainForm5

#Region " Member Variables "

    ''' <summary>
    ''' Reused when it is still open, and recreated whenever it is Nothing or disposed, so leaving
    ''' this form always shows a live main window.
    ''' </summary>
    Private _mainWindow As MainForm
    Private _form As MainForm2
    Private _frmOpt As MainForm6
    Private _spreadsheet As SpreadsheetForm
    Private _KeypressData As Boolean
    ''' <summary>
    ''' Set to True on both exits that close the form, whether the entries were discarded or saved.
    ''' </summary>
    Private _Changed As Boolean

    ''' <summary>
    ''' New String(-1, -1) {} makes an array with zero rows and zero columns, so these fields start
    ''' with Length 0 rather than as Nothing.
    ''' </summary>
    Private Room(,) As String = New String(-1, -1) {}
    Private Module1(,) As String = New String(-1, -1) {}
    Private Module2(,) As String = New String(-1, -1) {}
    Private ModelDir As String
    Private ModelDesc As String
    Private ModelConfig As String
    Private Systeminfo As String
    Private MasterDirctory As String
    Private Datef As String
    Private Rows As Integer
    Private space As String
    Private ShotArr() As String = New String(-1) {}
    Private ItemNo As Single
    Private Percent As Single
    Private Description As String
    Private Floor As Single
    Private DecimalSet As Single
    Private CurrentShot As Integer
    Private shottype As String
    Private CurrentItem As Integer
    Private refreshitem As Single
    ''' <summary>
    ''' Set only to True in this code, so once any tracked control changes it stays True for the
    ''' rest of the form's life.
    ''' </summary>
    Private RefreshData As Boolean
    Private RowNumber As Integer
    ''' <summary>
    ''' True from a combo's DropDown until its DropDownClosed, for any of the three combos sharing
    ''' these handlers.
    ''' </summary>
    Private Combo As Boolean = False
    Private cultureEnUS As Integer
    Private tcRow As Integer

#End Region

#Region " Initialization "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Closing runs through this handler, and there are two routes out: discard with a
    ''' confirmation, or validate and then save.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelButton.Click
        ' Mode 1 checks without showing anything, so the question below is the first thing the
        ' user sees.
        If Not CheckEntries(1) Then
            ' Button2 is the default, so pressing Enter answers No and keeps the user on the form.
            If MessageBox.Show(StringTable.TextAt10734Len58(), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                If _mainWindow Is Nothing OrElse _mainWindow.IsDisposed Then
                    _mainWindow = New MainForm()
                End If
                _mainWindow.Show()
                _Changed = True
                Me.Close()
                Exit Sub
            End If
            ' The answer was No, so the check is run again in mode 0, which shows the specific
            ' message and focuses the bad box.
            CheckEntries(0)
            Exit Sub
        End If
        _Changed = True
        ' The settings are written before DataChanged is updated, and the form closes only after
        ' both steps.
        SaveEntries()
        ' Using Or means an earlier True in DataChanged is never cleared by a form that changed
        ' nothing.
        AppSettings.DataChanged = AppSettings.DataChanged Or RefreshData
        ' Like the discard path, saving returns to the main window.
        If _mainWindow Is Nothing OrElse _mainWindow.IsDisposed Then
            _mainWindow = New MainForm()
        End If
        _mainWindow.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The name must not be empty, and each number box (AmountTextBox, TextBox9 to TextBox11) must
    ''' hold a number. Stops at the first problem found and returns False. Mode 0 shows its message
    ''' and puts the focus on the offending box; mode 1 only reports.
    ''' </summary>
    Private Function CheckEntries(ByVal mode As Integer) As Boolean
        Dim box As TextBox = Nothing
        Dim msg As String = ""
        ' Trim makes a name of only spaces count as empty, and the number boxes are not checked
        ' until the name passes.
        If NameTextBox.Text.Trim() = "" Then
            box = NameTextBox
            msg = StringTable.DecodeTextAt13530Len34()
        Else
            ' The boxes are tested in this order and the first failure wins. IsNumeric("") is
            ' False, so a blank Amount box fails before TextBox9 is looked at.
            For Each numberBox As TextBox In New TextBox() {AmountTextBox, TextBox9, TextBox10, TextBox11}
                If Not IsNumeric(numberBox.Text) Then
                    box = numberBox
                    msg = StringTable.DecodeTextAt15688Len50()
                    Exit For
                End If
            Next
        End If
        If box Is Nothing Then Return True
        If mode = 0 Then
            MessageBox.Show(msg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            box.Focus()
        End If
        Return False
    End Function

    ''' <summary>
    ''' Writes each entry whose change the form tracks to the settings store, under the form's name
    ''' and the control's name.
    ''' </summary>
    Private Sub SaveEntries()
        ' Fourteen controls are saved. For ComboBox3 and ItemList, Text is the displayed item
        ' text, not an index.
        For Each entry As Control In New Control() {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox8, TextBox9, TextBox10, TextBox11, NameTextBox, AmountTextBox, ComboBox3, ItemList}
            AppSettings.SaveSetting(Me.Name, entry.Name, entry.Text)
        Next
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.TextChanged
        ' Me.Tag must be set before any of these change events fire, since calling ToString on a
        ' Nothing Tag throws NullReferenceException.
        If Me.Tag.ToString() <> StringTable.ReadText8788Length8() Then
            RefreshData = True
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox2.TextChanged
        If Me.Tag.ToString() <> StringTable.ReadText8788Length8() Then
            RefreshData = True
        End If
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox3.TextChanged
        If Me.Tag.ToString() <> StringTable.ReadText8788Length8() Then
            RefreshData = True
        End If
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox4.TextChanged
        If Me.Tag.ToString() <> StringTable.ReadText8788Length8() Then
            RefreshData = True
        End If
    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox5.TextChanged
        If Me.Tag.ToString() <> StringTable.ReadText8788Length8() Then
            RefreshData = True
        End If
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox6.TextChanged
        If Me.Tag.ToString() <> StringTable.ReadText8788Length8() Then
            RefreshData = True
        End If
    End Sub

    Private Sub AmountTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AmountTextBox.TextChanged
        If Me.Tag.ToString() <> StringTable.ReadText8788Length8() Then
            RefreshData = True
        End If
    End Sub

    Private Sub TextBox8_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox8.TextChanged
        If Me.Tag.ToString() <> StringTable.ReadText8788Length8() Then
            RefreshData = True
        End If
    End Sub

    Private Sub TextBox9_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox9.TextChanged
        If Me.Tag.ToString() <> StringTable.ReadText8788Length8() Then
            RefreshData = True
        End If
    End Sub

    Private Sub TextBox10_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox10.TextChanged
        If Me.Tag.ToString() <> StringTable.ReadText8788Length8() Then
            RefreshData = True
        End If
    End Sub

    Private Sub TextBox11_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox11.TextChanged
        If Me.Tag.ToString() <> StringTable.ReadText8788Length8() Then
            RefreshData = True
        End If
    End Sub

    Private Sub NameTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NameTextBox.TextChanged
        If Me.Tag.ToString() <> StringTable.ReadText8788Length8() Then
            RefreshData = True
        End If
    End Sub

    Private Sub ItemList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ItemList.SelectedIndexChanged
        If Me.Tag.ToString() <> StringTable.ReadText8788Length8() Then
            RefreshData = True
        End If
    End Sub

    ''' <summary>
    ''' Three combos share this handler pair, so Combo reflects whichever of them was opened or
    ''' closed last.
    ''' </summary>
    Private Sub Combo_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox3.DropDownClosed, FirstCombo.DropDownClosed, SecondCombo.DropDownClosed
        Combo = False
    End Sub

    Private Sub Combo_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox3.DropDown, FirstCombo.DropDown, SecondCombo.DropDown
        Combo = True
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        If Me.Tag.ToString() <> StringTable.ReadText8788Length8() Then
            RefreshData = True
        End If
    End Sub

    Private Sub Control_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox11.KeyPress, TextBox10.KeyPress, TextBox9.KeyPress, ComboBox3.KeyPress, ItemList.KeyPress, AmountTextBox.KeyPress, TextBox1.KeyPress, TextBox2.KeyPress, TextBox3.KeyPress, TextBox4.KeyPress, TextBox5.KeyPress, FirstCombo.KeyPress, SecondCombo.KeyPress
        ' Enter acts like Tab on every control listed in Handles.
        If e.KeyChar = ControlChars.Cr Then
            ' The arguments mean forward, tab stops only, nested controls included, and wrap from
            ' the last control back to the first.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            ' Marking the key handled stops the Enter character from reaching the control.
            e.Handled = True
        End If
    End Sub

    Private Sub AmountTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Allows digits, Backspace and one further character read from StringTable. Enter is also
        ' blocked here, which does not conflict with Control_KeyPress, since both handlers set
        ' Handled. Pasted text or the extra character typed twice can still give a non-numeric
        ' value, and CheckEntries rejects that when the form closes.
        If Not (e.KeyChar >= "0"c AndAlso "9"c >= e.KeyChar) And e.KeyChar <> ControlChars.Back And e.KeyChar <> StringTable.ReadText768Length2() Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox9_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox9.KeyPress
        If Not (e.KeyChar >= "0"c AndAlso "9"c >= e.KeyChar) And e.KeyChar <> ControlChars.Back And e.KeyChar <> StringTable.ReadText768Length2() Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox10_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox10.KeyPress
        If Not (e.KeyChar >= "0"c AndAlso "9"c >= e.KeyChar) And e.KeyChar <> ControlChars.Back And e.KeyChar <> StringTable.ReadText768Length2() Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox11_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox11.KeyPress
        If Not (e.KeyChar >= "0"c AndAlso "9"c >= e.KeyChar) And e.KeyChar <> ControlChars.Back And e.KeyChar <> StringTable.ReadText768Length2() Then
            e.Handled = True
        End If
    End Sub

#End Region

End Class
