''' <summary>
''' The menu (MainForm3), the main window (MainForm), the entry dialog (MainForm5) and the
''' clean-up screen (CleanupForm), each opened and driven as the program joins them.
''' </summary>
Public Class MenusTests
	Implements IDisposable

	''' <summary>
	''' xUnit builds a new instance for each test, so every test gets fresh temporary folders, and
	''' Dispose closes all forms after it.
	''' </summary>
	Private ReadOnly _data As String = TestUi.UseTempFolders()

	Public Sub Dispose() Implements IDisposable.Dispose
		TestUi.CloseAll()
	End Sub

	''' <summary>Makes the project folder the code builds from ProjectInfo; returns it with a separator.</summary>
	Private Function MakeProject() As String
		' These three settings, together with the StringTable pieces around "p", rebuild the
		' folder path the code under test derives from ProjectInfo; the folder is created so that
		' path exists.
		AppSettings.ProjectInfo.PathPrefix = _data & "projects" & IO.Path.DirectorySeparatorChar
		AppSettings.ProjectInfo.Folder = ""
		AppSettings.ProjectInfo.ProjectName = "p"
		Dim folder As String = AppSettings.ProjectInfo.PathPrefix & CStr(StringTable.ReadText2068Length10()) & "p" & CStr(StringTable.ReadText768Length8())
		IO.Directory.CreateDirectory(folder)
		Return folder & IO.Path.DirectorySeparatorChar
	End Function

	''' <summary>Writes a one-row table (key Nothing) into the folder.</summary>
	Private Sub WriteTable(folder As String)
		' Entry 0 stays unused. DataPath is pointed at the folder only for this write and restored
		' afterwards; without the restore, TableCount and the forms would read from the project
		' folder.
		Dim rows(1) As GridCalculator.GridRow
		rows(1).Code = "C1"
		rows(1).Name = "N1"
		AppSettings.DataPath = folder
		GridCalculator.TableFileIO(1, 1, rows, Nothing)
		AppSettings.DataPath = _data
	End Sub

	Private Function TableCount() As Integer
		' Mode 0 reads; count comes back through its ByRef parameter, as ModulesTests also relies
		' on.
		Dim rows() As GridCalculator.GridRow = Nothing
		Dim count As Integer
		GridCalculator.TableFileIO(0, count, rows, Nothing)
		Return count
	End Function

	Private Function OpenMain(menu As Integer) As MainForm
		' SelectedMenu is set before MainForm is constructed, so the form sees it when shown;
		' menus 1 to 3 lead to different data screens in the theory below.
		AppSettings.SelectedMenu = menu
		Dim main As New MainForm
		main.Show()
		Application.DoEvents()
		Return main
	End Function

	Private Function OpenEntries() As MainForm5
		Dim entries As New MainForm5
		entries.Show()
		' All five boxes are filled so the entries pass validation;
		' EmptyNumberBoxFailsAndSavesNothing clears one of them.
		entries.NameTextBox.Text = "n"
		For Each box As TextBox In {entries.AmountTextBox, entries.TextBox9, entries.TextBox10, entries.TextBox11}
			box.Text = "1"
		Next
		Return entries
	End Function

	Private Function OpenCleanup() As CleanupForm
		Dim cleanup As New CleanupForm
		cleanup.Show()
		Return cleanup
	End Function

	<Fact>
	Public Sub StartShowsMenu()
		' OnCreateMainForm is called through reflection and the protected MainForm property is
		' read back, so the start form is checked without running the application loop.
		Dim app As New Global.App.Text.My.MyApplication
		Dim flags As System.Reflection.BindingFlags = System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance
		app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
		Dim menu As Form = CType(GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", flags).GetValue(app), Form)
		menu.Show()
		Assert.IsType(Of MainForm3)(menu)
		Assert.Equal("Menu", menu.Name)
		With DirectCast(menu, MainForm3)
			Assert.True(.GroupBox1.ClientRectangle.Contains(.Button1.Bounds), "Button1 shows whole in its group")
		End With
	End Sub

	<Fact>
	Public Sub F1ShowsHelpModallyAndReturns()
		Dim menu As New MainForm3
		menu.Show()
		Dim shown As Form = Nothing
		' The handler takes the next modal form and closes it, so ShowDialog returns and Press can
		' finish.
		TestUi.WhenModal(Sub(f)
							 shown = f
							 f.Close()
						 End Sub)
		TestUi.Press(menu, Keys.F1)
		Assert.IsType(Of HelpForm)(shown)
		Assert.True(menu.Visible)
	End Sub

	<Fact>
	Public Sub LogoutShowsAboutBoxAfterFinishApplication()
		' Setting the user and menu first makes the later assertions prove that Button5 resets
		' both.
		AppSettings.Session.UserId = "user"
		AppSettings.SelectedMenu = 2
		Dim menu As New MainForm3
		menu.Show()
		menu.Button5.PerformClick()
		Assert.Equal("", AppSettings.Session.UserId)
		Assert.Equal(0, AppSettings.SelectedMenu)
		Assert.True(menu.IsDisposed)
		Assert.True(TestUi.OpenForm(Of HelpForm)().Visible)
	End Sub

	<Fact>
	Public Sub MenuRestoresPlacementSavedOnClose()
		Dim menu As New MainForm3
		menu.Show()
		' Bounds are set after Show, and only a new instance that restores them on opening can
		' match saved.
		menu.Bounds = New Rectangle(40, 50, 330, 390)
		Dim saved As Rectangle = menu.Bounds
		menu.Close()
		Dim again As New MainForm3
		again.Show()
		Assert.Equal(saved, again.Bounds)
	End Sub

	<Fact>
	Public Sub ActionButtonCopiesProjectTablesAndOpensEditor()
		Dim project As String = MakeProject()
		WriteTable(project)
		' An empty file with a StringTable name is placed next to the table in the project folder.
		IO.File.WriteAllText(project & CStr(StringTable.ReadText376Length12()), "")
		Dim main As MainForm = OpenMain(1)
		main.ActionButton.PerformClick()
		Application.DoEvents()
		' TableCount reads the data folder, because WriteTable restored DataPath, so the count of
		' 1 comes from the copy ActionButton made.
		Assert.Equal(1, TableCount())
		Assert.True(main.IsDisposed)
		Assert.Equal("C1", TestUi.OpenForm(Of MainForm2)().Sheet.Cells(0, 0).Text)
	End Sub

	<Theory>
	<InlineData(1, GetType(MainForm8))>
	<InlineData(2, GetType(MainForm9))>
	<InlineData(3, GetType(SpreadEditorForm))>
	Public Sub ScanActionOpensDataScreenOfMenu(menu As Integer, screen As Type)
		Dim shown As Form = Nothing
		TestUi.WhenModal(Sub(f)
							 shown = f
							 f.Close()
						 End Sub)
		' The data screen opens modally, so WhenModal captures it and closes it before the type
		' check.
		OpenMain(menu).ScanAction.PerformClick()
		Assert.IsType(screen, shown)
	End Sub

	<Fact>
	Public Sub DeleteActionWithEmptyProjectOpensNothing()
		' The project folder exists but stays empty, so DeleteAction opens no cleanup screen and
		' only sets the status text.
		MakeProject()
		Dim main As MainForm = OpenMain(1)
		main.DeleteAction.PerformClick()
		Assert.Null(TestUi.OpenForm(Of CleanupForm)())
		Assert.Equal(CStr(StringTable.TextAt17246Len86()), main.StatusText.Text)
	End Sub

	<Fact>
	Public Sub ExitActionReturnsToMenu()
		Dim main As MainForm = OpenMain(1)
		main.ExitAction.PerformClick()
		Assert.True(main.IsDisposed)
		Assert.NotNull(TestUi.OpenForm(Of MainForm3)())
	End Sub

	<Fact>
	Public Sub ValidEntriesAreSavedAndMainWindowOpens()
		' DataChanged is reset first, so the assertion shows that CancelButton set it.
		AppSettings.DataChanged = False
		OpenEntries().CancelButton.PerformClick()
		Assert.Equal("n", AppSettings.GetSetting("MainForm5", "NameTextBox"))
		Assert.True(AppSettings.DataChanged)
		Assert.NotNull(TestUi.OpenForm(Of MainForm)())
	End Sub

	<Fact>
	Public Sub EmptyNumberBoxFailsAndSavesNothing()
		Dim entries As MainForm5 = OpenEntries()
		entries.AmountTextBox.Text = ""
		' Two answers are queued in order, No and then OK; the form stays open and the name is not
		' saved.
		TestUi.Answer(DialogResult.No, DialogResult.OK)
		entries.CancelButton.PerformClick()
		Assert.Equal("", AppSettings.GetSetting("MainForm5", "NameTextBox"))
		Assert.False(entries.IsDisposed)
	End Sub

	<Fact>
	Public Sub LetterIsRefusedInAmountTextBox()
		' The form is never shown; reflection calls the protected OnKeyPress, which raises the
		' box's KeyPress handlers.
		Dim entries As New MainForm5
		Dim letter As New KeyPressEventArgs("a"c)
		Dim digit As New KeyPressEventArgs("5"c)
		Dim onKeyPress As System.Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyPress", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		onKeyPress.Invoke(entries.AmountTextBox, {letter})
		onKeyPress.Invoke(entries.AmountTextBox, {digit})
		Assert.True(letter.Handled)
		Assert.False(digit.Handled)
	End Sub

	''' <summary>Writes the filtered table into the data folder and returns its path.</summary>
	Private Function WriteFilteredTable() As String
		Dim rows(1) As GridCalculator.GridRow
		GridCalculator.FilterTableFileIO(1, 1, rows, Nothing)
		' The path is built on _data because DataPath points there at this point.
		Return _data & CStr(StringTable.TextAt14236Len10())
	End Function

	<Fact>
	Public Sub CleanupButton1WithYesLeavesEmptyTablesAndOpensMenu()
		' Tables are written in both the project and the data folder, and the Yes answer confirms
		' the deletion.
		WriteTable(MakeProject())
		WriteTable(_data)
		Dim filtered As String = WriteFilteredTable()
		TestUi.Answer(DialogResult.Yes)
		OpenCleanup().Button1.PerformClick()
		Assert.Equal(0, TableCount())
		Assert.False(IO.File.Exists(filtered))
		Assert.False(GridCalculator.FileErrorFlg)
		Assert.NotNull(TestUi.OpenForm(Of MainForm3)())
	End Sub

	<Fact>
	Public Sub CleanupButton1DeletesNothingWithNoProjectOrWhenAnsweredNo()
		WriteTable(_data)
		Dim filtered As String = WriteFilteredTable()
		' The prefix points at a folder that does not exist, so Button1 finds no project, asks
		' nothing and deletes nothing; MakeProject below restores a real prefix.
		AppSettings.ProjectInfo.PathPrefix = _data & "none" & IO.Path.DirectorySeparatorChar
		OpenCleanup().Button1.PerformClick()
		Assert.True(IO.File.Exists(filtered))
		WriteTable(MakeProject())
		TestUi.Answer(DialogResult.No)
		OpenCleanup().Button1.PerformClick()
		Assert.True(IO.File.Exists(filtered))
		Assert.Equal(1, TableCount())
		Assert.NotNull(TestUi.OpenForm(Of MainForm3)())
	End Sub

	<Fact>
	Public Sub CleanupButton2CopiesDataFilesIntoProject()
		Dim project As String = MakeProject()
		WriteTable(project)
		' kept.txt is not a table, yet Button2 copies it into the project folder anyway.
		IO.File.WriteAllText(_data & "kept.txt", "x")
		TestUi.Answer(DialogResult.Yes)
		OpenCleanup().Button2.PerformClick()
		Assert.True(IO.File.Exists(project & "kept.txt"))
		Assert.NotNull(TestUi.OpenForm(Of MainForm3)())
	End Sub

	<Fact>
	Public Sub CleanupButton3DeletesNothingAndOpensMenu()
		WriteTable(_data)
		' No answer is queued, and the table survives.
		OpenCleanup().Button3.PerformClick()
		Assert.Equal(1, TableCount())
		Assert.NotNull(TestUi.OpenForm(Of MainForm3)())
	End Sub
End Class
