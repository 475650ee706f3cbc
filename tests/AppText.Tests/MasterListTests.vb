''' <summary>
''' MainForm7, the master list: item names (column 0) and their limits (columns 1 on).
''' </summary>
Public Class MasterListTests
	''' <summary>
	''' Unlike SpreadEditorForm, this form is opened without setting its Tag.
	''' </summary>
	Private Shared Function Open() As MainForm7
		Dim form As New MainForm7
		form.Show()
		Application.DoEvents()
		Return form
	End Function

	''' <summary>
	''' Texts go into consecutive columns starting at 0; columns beyond the last text are left as
	''' they are.
	''' </summary>
	Private Shared Sub SetRow(sheet As FarPoint.Win.Spread.SheetView, row As Integer, ParamArray texts() As String)
		For c As Integer = 0 To texts.Length - 1
			sheet.Cells(row, c).Text = texts(c)
		Next
	End Sub

	''' <summary>The next file dialog takes the file as if typed in and confirmed (Mono's dialog).</summary>
	<Fact>
	Sub SavedRowsAreTheNamesAndLimitsOfTheTableEditor()
		TestUi.UseTempFolders()
		Dim list As MainForm7 = Open()
		' W1 gets limits 10 (column 1) and 5 (column 2).
		SetRow(list.SheetView, 0, "W1", "10", "5")
		' Button1 stores the list before Button2 closes the form, and no dialog answer is queued
		' for that close.
		list.Button1.PerformClick()
		list.Button2.PerformClick()
		' Row 1 is within both limits, row 2 is over the first.
		Dim rows(2) As GridCalculator.GridRow
		' Entry 0 stays unused, because TableFileIO(1, 2, ...) writes entries 1 and 2; each entry
		' is checked against the W1 limits, using Value and Value2.
		rows(1) = New GridCalculator.GridRow With {.Code = "a", .Name = "W1", .Flag = 1, .Value = 3, .Value2 = 2, .Count = 1}
		rows(2) = New GridCalculator.GridRow With {.Code = "b", .Name = "W1", .Flag = 1, .Value = 11, .Value2 = 2, .Count = 1}
		GridCalculator.TableFileIO(1, 2, rows, Nothing)
		Dim editor As New MainForm2 With {.Tag = StringTable.ReadText8788Length8()}
		editor.Show()
		Application.DoEvents()
		' Sheet row 0 holds table entry 1 and row 1 holds entry 2: green marks the entry within
		' the limits and red the entry over them.
		Assert.Equal({Color.Green, Color.Red}, {editor.Sheet.Cells(0, 0).BackColor, editor.Sheet.Cells(1, 0).BackColor})
		' CheckData is not public, so it is reached by reflection and called with 1 as its
		' argument.
		Dim check As Reflection.MethodInfo = GetType(MainForm2).GetMethod("CheckData", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
		Assert.True(check.Invoke(editor, {1}))
		' Changing column 1 to W2, a name the stored list does not hold, makes the same check
		' fail.
		editor.Sheet.Cells(0, 1).Text = "W2"
		Assert.False(check.Invoke(editor, {1}))
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub ListSavedToAFileReadsBackTheSame()
		Dim file As String = TestUi.UseTempFolders() & "list.txt"
		Dim form As MainForm7 = Open()
		' The empty column 3 and the "x" in column 4 test that gaps and later columns survive the
		' file.
		SetRow(form.SheetView, 0, "W1", "10", "5", "", "x")
		SetRow(form.SheetView, 1, "W2", "", "7")
		TestUi.ChooseFile(file)
		form.SaveMenuItem.PerformClick()
		SetRow(form.SheetView, 0, "changed")
		' Row 2 is filled after saving, so the read must also clear rows that the file does not
		' contain.
		SetRow(form.SheetView, 2, "W3")
		TestUi.ChooseFile(file)
		form.ReadMenuItem.PerformClick()
		For c As Integer = 0 To 4
			Assert.Equal({"W1", "10", "5", "", "x"}(c), form.SheetView.Cells(0, c).Text)
			Assert.Equal({"W2", "", "7", "", ""}(c), form.SheetView.Cells(1, c).Text)
			Assert.Equal("", form.SheetView.Cells(2, c).Text)
		Next
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub ClosingWithUnsavedEditsAsksAndYesSaves()
		TestUi.UseTempFolders()
		Dim form As MainForm7 = Open()
		SetRow(form.SheetView, 0, "W1")
		' The Yes answer is queued before Button2, whose close asks about the unsaved row;
		' ReadMasterList then counts the one saved name.
		TestUi.Answer(DialogResult.Yes)
		form.Button2.PerformClick()
		Assert.False(form.Visible)
		Assert.Equal(1, GridCalculator.ReadMasterList(Nothing, Nothing))
		TestUi.CloseAll()
	End Sub

	''' <summary>Escape goes to the editor first, as the message loop hands it on.</summary>
	<Fact>
	Sub EscapeWhileEditingCancelsTheEditAndLeavesTheFormOpen()
		TestUi.UseTempFolders()
		Dim form As MainForm7 = Open()
		' Editing starts on cell (0, 0) and the editor's text becomes "zz" without being
		' committed.
		form.SpreadView.StartCellEditing(EventArgs.Empty, False)
		Dim editor As Control = form.SpreadView.EditingControl
		editor.Text = "zz"
		' &H100 is the Windows key-down message, and Escape is its wParam.
		Dim escape As Message = Message.Create(editor.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero)
		' PreProcessMessage returning True means the editor took the key: editing ends, the cell
		' keeps "" instead of "zz", and the form stays open.
		Assert.True(editor.PreProcessMessage(escape))
		Assert.False(form.SpreadView.EditMode)
		Assert.Equal("", form.SheetView.Cells(0, 0).Text)
		Assert.True(form.Visible)
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub DeletingARowKeepsTheSheetAt1000Rows()
		TestUi.UseTempFolders()
		Dim form As MainForm7 = Open()
		SetRow(form.SheetView, 0, "W1")
		SetRow(form.SheetView, 1, "W2")
		' W2 moves up into row 0 while the row count stays at 1000.
		form.DeleteMenuItem.PerformClick()
		Assert.Equal(1000, form.SheetView.RowCount)
		Assert.Equal("W2", form.SheetView.Cells(0, 0).Text)
		TestUi.CloseAll()
	End Sub
End Class
