' This form clears the working data. It deletes files that match three name patterns from the
' shared data folder and from the open project's folder. Button1 then recreates the database.
' Button2 either copies what is left in the data folder into the project or offers to recreate the
' database. Whichever way the form closes, it returns to a MainForm3 menu, and isCleared stops
' FormClosing from showing that menu a second time. The window state and bounds are saved on close
' and restored on load under the same two keys.
Imports System.IO

Public Class CleanupForm
    ''' <summary>
    ''' The menu shown on leaving. Most paths reuse it while it is still open and create a new one
    ''' only when it is Nothing or disposed.
    ''' </summary>
    Dim menuForm As MainForm3
    ''' <summary>
    ''' Set by Button1 and Button2 but never by Button3 or Escape, so only those two buttons open
    ''' the menu themselves.
    ''' </summary>
    Dim isCleared As Boolean
    Dim formMode As Integer = 1

    Public Sub New()
        InitializeComponent()
        ' These four handlers are attached here instead of by Handles clauses. Adding a Handles
        ' clause to any of them as well would make it run twice.
        AddHandler Me.KeyDown, AddressOf CleanupForm_KeyDown
        AddHandler Me.Load, AddressOf CleanupForm_Load
        AddHandler Me.FormClosing, AddressOf CleanupForm_FormClosing
        AddHandler Button3.Click, AddressOf Button3_Click
    End Sub

#Region "初始化"
    Private Sub CleanupForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Reads back the two settings that FormClosed writes, using the same pair of keys.
        AppSettings.RestoreForm(Me, StringTable.ReadText5474Length22(), StringTable.ReadText5208Length16())
    End Sub

    Private Sub CleanupForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.F1
                AppSettings.ShowHelp()
            Case Keys.Escape
                ' Closing here leaves isCleared False, so FormClosing shows the menu.
                Me.Close()
        End Select
    End Sub

    Private Sub CleanupForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Button1 and Button2 have already opened the menu; leaving any other way opens it here.
        If Not isCleared Then
            ' A disposed form cannot be shown again, so a fresh one replaces it.
            If menuForm Is Nothing OrElse menuForm.IsDisposed = True Then menuForm = New MainForm3
            menuForm.Show()
        End If
    End Sub

    Private Sub CleanupForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The window state is saved on every close. The bounds are saved only in the Normal state,
        ' so closing while maximized or minimized keeps the last normal bounds.
        AppSettings.SaveSetting(Me.Name, StringTable.ReadText5474Length22(), Me.WindowState.ToString)
        If Me.WindowState = FormWindowState.Normal Then AppSettings.SaveSetting(Me.Name, StringTable.ReadText5208Length16(), AppSettings.GetFormBounds(Me))
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Set first so that each Me.Close below, including the No branch, skips the menu in
        ' FormClosing.
        isCleared = True

        '清除資料庫
        Dim ProjectPath As String
        Dim DirArray, DirArrayTemp, DirArray2, DirArray2Temp, DirArray3, DirArray3Temp As String()
        Dim i3, i3Temp As Integer
        Dim i1, i1Temp, i2, i2Temp As Integer

        ' Built the same way as in Button2: prefix, folder, a table string, project name, then
        ' another table string.
        ProjectPath = AppSettings.ProjectInfo.PathPrefix & AppSettings.ProjectInfo.Folder & StringTable.ReadText2068Length10() & AppSettings.ProjectInfo.ProjectName & StringTable.ReadText768Length8()

        ' The project folder is listed only when it exists (HasProject). Each list is taken once,
        ' so files created later are not deleted.
        DirArrayTemp = IO.Directory.GetFiles(AppSettings.DataPath, StringTable.TextAt4472Len10())
        DirArray2Temp = IO.Directory.GetFiles(AppSettings.DataPath, StringTable.TextAt4392Len10())
        DirArray3Temp = IO.Directory.GetFiles(AppSettings.DataPath, StringTable.TextAt14236Len10())

        If AppSettings.HasProject Then
            DirArray = IO.Directory.GetFiles(ProjectPath, StringTable.TextAt4472Len10())
            DirArray2 = IO.Directory.GetFiles(ProjectPath, StringTable.TextAt4392Len10())
            DirArray3 = IO.Directory.GetFiles(ProjectPath, StringTable.TextAt14236Len10())

            ' The prompt appears only if the project folder holds at least one file of the first
            ' pattern. Otherwise only the files of the third pattern are deleted, and the database
            ' is recreated.
            If DirArray.Length - 1 >= 0 Then
                If MessageBox.Show(StringTable.TextAt1410Len86(), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                    ' This path always creates a new menu, while the others reuse one that
                    ' is still open.
                    menuForm = New MainForm3
                    menuForm.Show()
                    Me.Close()
                    Exit Sub
                End If

                ' Files are deleted from the project folder first and from the data folder second,
                ' for the first two patterns.
                For i1 = 0 To DirArray.Length - 1
                    File.Delete(DirArray(i1))
                Next i1
                For i1Temp = 0 To DirArrayTemp.Length - 1
                    File.Delete(DirArrayTemp(i1Temp))
                Next i1Temp
                For i2 = 0 To DirArray2.Length - 1
                    File.Delete(DirArray2(i2))
                Next i2
                For i2Temp = 0 To DirArray2Temp.Length - 1
                    File.Delete(DirArray2Temp(i2Temp))
                Next i2Temp
            End If

            ' These files are deleted only once the prompt, if any, is answered Yes.
            For i3 = 0 To DirArray3.Length - 1
                File.Delete(DirArray3(i3))
            Next i3
            For i3Temp = 0 To DirArray3Temp.Length - 1
                File.Delete(DirArray3Temp(i3Temp))
            Next i3Temp

            ' Runs only when a project is open. With no project, Button1 deletes nothing and just
            ' returns to the menu.
            AppSettings.CreateDatabase()
        End If

        If menuForm Is Nothing OrElse menuForm.IsDisposed = True Then menuForm = New MainForm3
        menuForm.Show()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '清除資料庫

        isCleared = True

        ' With no project open, this button only returns to the menu and deletes nothing.
        If AppSettings.HasProject Then
            Dim TargetPath, ProjectPath, fileName As String
            Dim answer As DialogResult
            Dim SourcePath As String
            Dim DirArray, DirArrayTemp, DirArray2, DirArray2Temp, DirArray3, DirArray3Temp As String()
            Dim i1, i1Temp, i2, i2Temp, i3, i3Temp As Integer

            ' The same path construction as in Button1.
            ProjectPath = AppSettings.ProjectInfo.PathPrefix & AppSettings.ProjectInfo.Folder & StringTable.ReadText2068Length10() & AppSettings.ProjectInfo.ProjectName & StringTable.ReadText768Length8()

            ' All six lists are taken before the prompt. Declining therefore leaves every file in
            ' place.
            DirArray = IO.Directory.GetFiles(ProjectPath, StringTable.TextAt4472Len10())
            DirArrayTemp = IO.Directory.GetFiles(AppSettings.DataPath, StringTable.TextAt4472Len10())
            DirArray2 = IO.Directory.GetFiles(ProjectPath, StringTable.TextAt4392Len10())
            DirArray2Temp = IO.Directory.GetFiles(AppSettings.DataPath, StringTable.TextAt4392Len10())
            DirArray3 = IO.Directory.GetFiles(ProjectPath, StringTable.TextAt14236Len10())
            DirArray3Temp = IO.Directory.GetFiles(AppSettings.DataPath, StringTable.TextAt14236Len10())

            If DirArray.Length - 1 >= 0 Then
                If MessageBox.Show(StringTable.TextAt1410Len86(), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                    ' Unlike Button1's No branch, this one reuses an open menu.
                    If menuForm Is Nothing OrElse menuForm.IsDisposed = True Then menuForm = New MainForm3
                    menuForm.Show()
                    Me.Close()
                    Exit Sub
                End If

                For i1 = 0 To DirArray.Length - 1
                    File.Delete(DirArray(i1))
                Next i1
                For i1Temp = 0 To DirArrayTemp.Length - 1
                    File.Delete(DirArrayTemp(i1Temp))
                Next i1Temp
                For i2 = 0 To DirArray2.Length - 1
                    File.Delete(DirArray2(i2))
                Next i2
                For i2Temp = 0 To DirArray2Temp.Length - 1
                    File.Delete(DirArray2Temp(i2Temp))
                Next i2Temp
                ' Here the third pattern is deleted only after a Yes. In Button1 it is deleted
                ' even when the prompt never appears.
                For i3 = 0 To DirArray3.Length - 1
                    File.Delete(DirArray3(i3))
                Next i3
                For i3Temp = 0 To DirArray3Temp.Length - 1
                    File.Delete(DirArray3Temp(i3Temp))
                Next i3Temp

                ' The matching files in DataPath were already deleted above, so this copy only
                ' brings over what is left.
                ' Dir keeps one shared enumeration that Dir() continues; any other Dir call inside
                ' this loop would restart it. SourcePath is built as DataPath plus the name, so
                ' DataPath must end with a path separator.
                fileName = Dir(AppSettings.DataPath, FileAttribute.Normal)
                While fileName <> ""
                    ' Two names from the table are skipped and never copied.
                    If Not fileName = StringTable.ReadText768Length2() And Not fileName = StringTable.ReadText3954Length4() Then
                        SourcePath = AppSettings.DataPath + fileName
                        ' The target folder repeats ProjectPath's prefix, folder and name, but
                        ' ends with a different table string before the file name.
                        TargetPath = AppSettings.ProjectInfo.PathPrefix & AppSettings.ProjectInfo.Folder & StringTable.ReadText2068Length10() & AppSettings.ProjectInfo.ProjectName & StringTable.ReadText768Length10() & fileName
                        FileCopy(SourcePath, TargetPath)
                    End If
                    fileName = Dir()
                End While

                AppSettings.SetSetting(AppSettings.DataPath, False)

                ' This path exits here, so the prompt below is never reached after a copy.
                If menuForm Is Nothing OrElse menuForm.IsDisposed = True Then menuForm = New MainForm3
                menuForm.Show()
                Me.Close()
                Exit Sub
            End If

            ' Reached only when the project folder holds no file of the first pattern. The default
            ' button is the second one, so pressing Enter picks No.
            answer = MessageBox.Show(StringTable.DecodeTextAt3508Len40(), StringTable.ReadDialogCaption(), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If answer = DialogResult.Yes Then
                ' Yes recreates the database without deleting or copying any files.
                AppSettings.CreateDatabase()
                If menuForm Is Nothing OrElse menuForm.IsDisposed = True Then menuForm = New MainForm3
                menuForm.Show()
                Me.Close()
                Exit Sub
            End If
            ' A Yes/No box returns only these two results, so one of the two branches always runs
            ' and both return to the menu.
            If answer = DialogResult.No Then
                If menuForm Is Nothing OrElse menuForm.IsDisposed = True Then menuForm = New MainForm3
                menuForm.Show()
                Me.Close()
                Exit Sub
            End If
        Else
            ' With no project open, nothing is listed or deleted.
            If menuForm Is Nothing OrElse menuForm.IsDisposed = True Then menuForm = New MainForm3
            menuForm.Show()
            Me.Close()
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Leaves without clearing anything; FormClosing opens the menu.
        Me.Close()
    End Sub

#End Region

End Class
