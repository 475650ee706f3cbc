' A menu form sends the user on to other windows, and the shared _isClosing flag decides what
' closing it means. Buttons 1 to 3 record a menu number in AppSettings.SelectedMenu, show a reused
' MainForm and close with the flag True, so the session stays open. Any close with the flag False
' clears the session's user id, calls FinishApplication(1) and shows a HelpForm. Button4 opens
' MainForm7 as a modal dialog. Window state and normal bounds are saved on close and restored on
' load under the same two setting keys.
Partial Class MainForm3

    ''' <summary>
    ''' Shared across instances; True marks a close caused by switching forms, so FormClosing skips
    ''' the sign-out path.
    ''' </summary>
    Friend Shared _isClosing As Boolean

    Private mainWindow As MainForm
    Private helpWindow As HelpForm

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf MainForm3_Load
    End Sub

    Private Sub MainForm3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A menu that opens anew logs out when closed, whatever an earlier menu click left.
        _isClosing = False
        AppSettings.RestoreForm(Me, DirectCast(StringTable.ReadText5474Length22(), String), DirectCast(StringTable.ReadText5208Length16(), String))
    End Sub

    Private Sub MainForm3_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Escape, the close box and Button5 all arrive here with the flag False.
        If Not _isClosing Then
            '종료버튼 클릭
            _isClosing = True
            AppSettings.Session.UserId = ""
            AppSettings.FinishApplication(1)

            ' A disposed form can't be shown again, so it is replaced.
            If helpWindow Is Nothing OrElse helpWindow.IsDisposed Then
                helpWindow = New HelpForm
            End If
            helpWindow.Show()
            Me.Close()
        End If
    End Sub

    Private Sub MainForm3_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        AppSettings.SaveSetting(Me.Name, DirectCast(StringTable.ReadText5474Length22(), String), Me.WindowState.ToString())
        ' Bounds are written only in the Normal state, so a maximized or minimized close keeps the
        ' last normal bounds for RestoreForm.
        If Me.WindowState = FormWindowState.Normal Then
            AppSettings.SaveSetting(Me.Name, DirectCast(StringTable.ReadText5208Length16(), String), AppSettings.GetFormBounds(Me))
        End If
    End Sub

    Private Sub MainForm3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                AppSettings.ShowHelp()
                Exit Select

            Case Keys.Escape
                Me.Close()
                Exit Select
            Case Else
                Exit Select
        End Select

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        AppSettings.SelectedMenu = 1
        ' Buttons 1 to 3 differ only in the SelectedMenu value.
        _isClosing = True
        If mainWindow Is Nothing OrElse mainWindow.IsDisposed Then
            mainWindow = New MainForm
        End If

        mainWindow.Show()

        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        AppSettings.SelectedMenu = 2
        _isClosing = True
        If mainWindow Is Nothing OrElse mainWindow.IsDisposed Then
            mainWindow = New MainForm
        End If
        mainWindow.Show()

        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        AppSettings.SelectedMenu = 3
        _isClosing = True
        If mainWindow Is Nothing OrElse mainWindow.IsDisposed Then
            mainWindow = New MainForm
        End If
        mainWindow.Show()

        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim masterListForm = New MainForm7
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        masterListForm.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Lets the wait cursor paint before ShowDialog blocks.
        Application.DoEvents()

        masterListForm.ShowDialog()

        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        masterListForm.Dispose()
    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Clearing the flag sends this close down the same sign-out path as the close box.
        _isClosing = False
        Me.Close()
    End Sub

End Class
