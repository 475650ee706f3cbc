''' <summary>
''' SpreadEditorForm, the three-column list: its store, import and export, the measurement names
''' of Button3, typing into a filled cell, deleting rows, and saving on close.
''' </summary>
Public Class ListEditorTests
	''' <summary>
	''' Rows is indexed as (column, row), so Fill puts "a", "1", "x" in sheet row 0 and "b", "2", ""
	''' in row 1.
	''' </summary>
	Private Shared ReadOnly Rows(,) As String = {{"a", "b"}, {"1", "2"}, {"x", ""}}

	''' <summary>
	''' Tag is set in the initializer, before Show, so it is already in place when the form's load
	''' code runs; DoEvents lets the pending messages of the first show be handled before a test
	''' touches the sheet.
	''' </summary>
	Private Shared Function Open() As SpreadEditorForm
		Dim form As New SpreadEditorForm With {.Tag = StringTable.ReadText8788Length8()}
		form.Show()
		Application.DoEvents()
		Return form
	End Function

	Private Shared Sub Fill(form As SpreadEditorForm)
		For r As Integer = 0 To 1
			For c As Integer = 0 To 2
				' The indices are swapped here, so cell (0, 1) gets Rows(1, 0), which is "1".
				form.SheetView1.Cells(r, c).Text = Rows(c, r)
			Next
		Next
	End Sub

	''' <summary>
	''' Row 2 is never filled, so every column of it must read "" as well; a stray third row fails
	''' this check.
	''' </summary>
	Private Shared Sub AssertRows(form As SpreadEditorForm)
		For r As Integer = 0 To 2
			For c As Integer = 0 To 2
				Assert.Equal(If(r < 2, Rows(c, r), ""), form.SheetView1.Cells(r, c).Text)
			Next
		Next
	End Sub

	''' <summary>Chooses the file in the next file dialog, as a user types it and accepts.</summary>
	<Fact>
	Sub SavedListReopensTheSame()
		TestUi.UseTempFolders()
		Dim form As SpreadEditorForm = Open()
		Fill(form)
		' Button1 hides the form, and the second Open builds a new form that can only show the
		' rows by reading what this click stored.
		form.Button1.PerformClick()
		Assert.False(form.Visible)
		AssertRows(Open())
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub ExportedFileImportsBack()
		Dim file As String = TestUi.UseTempFolders() & "list.txt"
		Dim form As SpreadEditorForm = Open()
		Fill(form)
		' One file choice is queued for each dialog, the save and then the read, both on the same
		' path.
		TestUi.ChooseFile(file)
		form.SaveMenuItem.PerformClick()
		' The cell is changed after the export, so AssertRows passes only if the import overwrites
		' the sheet with the file's contents.
		form.SheetView1.Cells(0, 0).Text = "changed"
		TestUi.ChooseFile(file)
		form.ReadMenuItem.PerformClick()
		AssertRows(form)
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub Button3FillsEachMeasurementNameOnce()
		TestUi.UseTempFolders()
		' Index 0 of rows stays unused, because TableFileIO(1, 3, ...) writes entries 1 to 3; the
		' name X appears twice.
		Dim rows(3) As GridCalculator.GridRow
		rows(1).Name = "X" : rows(2).Name = "Y" : rows(3).Name = "X"
		GridCalculator.TableFileIO(1, 3, rows, Nothing)
		Dim form As SpreadEditorForm = Open()
		Fill(form)
		form.Button3.PerformClick()
		' The duplicate X gives one entry, so the names fill rows 0 and 1, and row 2 is left
		' empty.
		Assert.Equal({"X", "Y", ""}, {form.SheetView1.Cells(0, 0).Text, form.SheetView1.Cells(1, 0).Text, form.SheetView1.Cells(2, 0).Text})
		' Fill had put "1" in this cell, so Button3 clears the previous contents there as well.
		Assert.Equal("", form.SheetView1.Cells(0, 1).Text)
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub TypingIntoAFilledCellReplacesItsText()
		TestUi.UseTempFolders()
		Dim form As SpreadEditorForm = Open()
		form.SheetView1.Cells(0, 0).Text = "Bolt M6"
		' OnKeyPress is protected on Control, so reflection delivers the key as if it were typed;
		' StopCellEditing then commits the edit.
		GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.FpSpread1, {New KeyPressEventArgs("Z"c)})
		form.FpSpread1.StopCellEditing()
		' "Z" alone is expected, not "Bolt M6Z": the typed key replaces the filled text instead of
		' being appended to it.
		Assert.Equal("Z", form.SheetView1.Cells(0, 0).Text)
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub DeletingARowKeepsTheGridAt1000Rows()
		TestUi.UseTempFolders()
		Dim form As SpreadEditorForm = Open()
		Fill(form)
		form.DeleteMenuItem.PerformClick()
		Assert.Equal(1000, form.SheetView1.RowCount)
		' Row 0 is deleted, so the old row 1 moves up and its first cell "b" shows in row 0, while
		' the row count stays at 1000.
		Assert.Equal("b", form.SheetView1.Cells(0, 0).Text)
		TestUi.CloseAll()
	End Sub

	''' <summary>Yes to the question on close saves; a row the check refuses keeps the form open with the edits.</summary>
	<Fact>
	Sub YesOnCloseSavesOrKeepsTheFormWhenTheCheckFails()
		TestUi.UseTempFolders()
		Dim form As SpreadEditorForm = Open()
		' Only column 0 is filled, so the check refuses the row; the two answers cover the close
		' question and the message that follows it.
		form.SheetView1.Cells(0, 0).Text = "a"
		TestUi.Answer(DialogResult.Yes, DialogResult.OK)
		form.Close()
		Assert.True(form.Visible)
		Assert.Equal("a", form.SheetView1.Cells(0, 0).Text)
		form.SheetView1.Cells(0, 1).Text = "1"
		' Only one answer is queued this time, because the row now passes the check and no second
		' dialog appears.
		TestUi.Answer(DialogResult.Yes)
		form.Close()
		Assert.False(form.Visible)
		' A new form shows both cells only if the Yes answer stored the row.
		Dim again As SpreadEditorForm = Open()
		Assert.Equal({"a", "1"}, {again.SheetView1.Cells(0, 0).Text, again.SheetView1.Cells(0, 1).Text})
		TestUi.CloseAll()
	End Sub
End Class
