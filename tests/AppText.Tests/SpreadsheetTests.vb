''' <summary>
''' SpreadsheetForm, the table editor of menu 3: save and read back, the value check, a failed
''' table write, and the Edit menu's row commands.
''' </summary>
Public Class SpreadsheetTests

	''' <summary>A fresh data folder with one master list name, N1, and debug mode off.</summary>
	Private Function NewFolder() As String
		MainForm._debugMode = False
		Dim folder As String = TestUi.UseTempFolders()
		GridCalculator.WriteMasterList(New String() {"", "N1"}, New String(1, 1) {{"", "9"}, {"", "9"}}, 1)
		Return folder
	End Function

	''' <summary>Opens the editor as the main window does, with the load marker, and fills row 0.</summary>
	Private Function OpenEditor(ParamArray row() As String) As SpreadsheetForm
		Dim f As New SpreadsheetForm With {.Tag = StringTable.ReadText8788Length8()}
		f.Show()
		Application.DoEvents()
		For c As Integer = 0 To row.Length - 1
			f.SheetView.Cells(0, c).Text = row(c)
		Next
		Return f
	End Function

	<Fact>
	Sub SavedTableReadsBackAndIsNotMainForm2s()
		NewFolder()
		OpenEditor("C1", "N1", "2", "3", "4").SecondButton.PerformClick()
		Dim g As SpreadsheetForm = OpenEditor()
		Assert.Equal({"C1", "N1", "2", "3", "4"}, Enumerable.Range(0, 5).Select(Function(c) Trim(g.SheetView.Cells(0, c).Text)))
		Dim count As Integer, rows() As GridCalculator.GridRow = Nothing
		GridCalculator.TableFileIO(0, count, rows, Nothing)
		Assert.Equal(0, count)
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub ValueOutOfRangeFailsOnItsColumn()
		NewFolder()
		Dim f As SpreadsheetForm = OpenEditor("C1", "N1", "2", "0", "4")
		TestUi.Answer(DialogResult.OK)
		f.FirstButton.PerformClick()
		Assert.Equal(3, f.SheetView.ActiveColumnIndex)
		' A count above what the record holds (a Short) fails in the check, not when the rows are taken.
		f.SheetView.Cells(0, 3).Text = "3"
		f.SheetView.Cells(0, 4).Text = "40000"
		TestUi.Answer(DialogResult.OK)
		f.FirstButton.PerformClick()
		Assert.Equal(4, f.SheetView.ActiveColumnIndex)
		Assert.True(f.Visible)
		' The third button hands the rows on unchecked: the count is cut to what the record holds.
		TestUi.WhenModal(Sub(m) m.Close())
		f.ThirdButton.PerformClick()
		Dim count As Integer, rows() As GridCalculator.GridRow = Nothing
		GridCalculator.TableFileIO(0, count, rows, StringTable.TextAt13354Len8())
		Assert.Equal(Short.MaxValue, rows(1).Count)
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub FailedWriteKeepsTheFormOpen()
		' A folder in the table file's place makes the write fail, so LastWriteResult returns -1.
		IO.Directory.CreateDirectory(NewFolder() & StringTable.TextAt4392Len10())
		Dim f As SpreadsheetForm = OpenEditor("C1", "N1", "2", "3", "4")
		f.ThirdButton.PerformClick()
		Assert.False(SpreadsheetForm._isBusy)
		f.FirstButton.PerformClick()
		Assert.Equal(-1, GridCalculator.LastWriteResult())
		Assert.True(f.Visible)
		Assert.Null(TestUi.OpenForm(Of CleanupForm)())
		' Closed afterwards, it still hands on to MainForm5.
		f.Close()
		Assert.NotNull(TestUi.OpenForm(Of MainForm5)())
		TestUi.CloseAll()
	End Sub

	''' <summary>Shift+Down widens the selection by a row, as the user does.</summary>
	<Fact>
	Sub DeleteAndInsertKeepTheRowCountAndTheData()
		NewFolder()
		Dim f As SpreadsheetForm = OpenEditor("C1")
		f.SheetView.Cells(1, 0).Text = "C2"
		f.DeleteMenuItem.PerformClick()
		Assert.Equal(3000, f.SheetView.RowCount)
		Assert.Equal("C2", f.SheetView.Cells(0, 0).Text)
		' The last row holds text and the one above it does not: inserting two rows is refused.
		f.SheetView.Cells(2999, 0).Text = "Z"
		TestUi.Press(f.MainSpread, Keys.Down Or Keys.Shift)
		TestUi.Answer(DialogResult.OK)
		f.InsertMenuItem.PerformClick()
		Assert.Equal({"C2", "Z"}, {f.SheetView.Cells(0, 0).Text, f.SheetView.Cells(2999, 0).Text})
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub LineupOrdersNamesByTheirNumbers()
		NewFolder()
		Dim f As SpreadsheetForm = OpenEditor("C1", "10")
		f.SheetView.Cells(1, 0).Text = "C2"
		f.SheetView.Cells(1, 1).Text = "9"
		f.LineupMenuItem.PerformClick()
		Assert.Equal({"9", "10"}, {f.SheetView.Cells(0, 1).Text, f.SheetView.Cells(1, 1).Text})
		TestUi.CloseAll()
	End Sub
End Class
