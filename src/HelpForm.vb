' Help window that closes on Escape or its close button, and on F1 calls AppSettings.ShowHelp.
Imports System.Windows.Forms

Friend Class HelpForm

    Private Sub HelpForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Marking F1 handled keeps the key from being processed further once help is
            ' requested.
            e.Handled = True
            AppSettings.ShowHelp()
        ElseIf e.KeyCode = Keys.Escape Then
            e.Handled = True
            Me.Close()
        End If
    End Sub


    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub


End Class
