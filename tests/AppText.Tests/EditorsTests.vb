''' <summary>
''' The table editors MainForm2 (menu 1) and MainForm6 (menu 2): save and read back, the name check,
''' the row colours, rows inserted and deleted, the sort, the print and the debug confirm.
''' </summary>
Public Class EditorsTests

	''' <summary>A fresh data folder whose master list holds N1 with both limits 10; debug mode off.</summary>
	Private Sub NewFolder()
		MainForm._debugMode = False
		TestUi.UseTempFolders()
		GridCalculator.WriteMasterList(New String() {"", "N1"}, New String(1, 1) {{"", "10"}, {"", "10"}}, 1)
	End Sub

	''' <summary>Opens the form as the main window does, with the load marker.</summary>
	Private Function Open(Of T As {Form, New})() As T
		Dim f As New T With {.Tag = StringTable.ReadText8788Length8()}
		f.Show()
		Application.DoEvents()
		Return f
	End Function

	''' <summary>Opens MainForm2 and fills row 0; column 2 takes its Value, the others their Text.</summary>
	Private Function OpenMainForm2(ParamArray row() As String) As MainForm2
		Dim f As MainForm2 = Open(Of MainForm2)()
		For c As Integer = 0 To row.Length - 1
			If c = 2 Then f.Sheet.Cells(0, c).Value = CInt(row(c)) Else f.Sheet.Cells(0, c).Text = row(c)
		Next
		Return f
	End Function

	''' <summary>Opens MainForm6 and fills row 0.</summary>
	Private Function OpenMainForm6(ParamArray row() As String) As MainForm6
		Dim f As MainForm6 = Open(Of MainForm6)()
		For c As Integer = 0 To row.Length - 1
			f.SheetView.Cells(0, c).Text = row(c)
		Next
		Return f
	End Function

	Private Function Texts(sheet As FarPoint.Win.Spread.SheetView, row As Integer, columns As Integer) As String()
		Return Enumerable.Range(0, columns).Select(Function(c) Trim(sheet.Cells(row, c).Text)).ToArray()
	End Function

	''' <summary>The filtered table's rows, 1-based.</summary>
	Private Function FilteredTable() As GridCalculator.GridRow()
		Dim count As Integer
		Dim rows() As GridCalculator.GridRow = Nothing
		GridCalculator.FilterTableFileIO(0, count, rows, Nothing)
		Return rows
	End Function

	<Fact>
	Sub SavedTableReadsBackInANewEditor()
		NewFolder()
		OpenMainForm2("C1", "N1", "0", "5", "6", "2").SaveButton.PerformClick()
		Assert.NotNull(TestUi.OpenForm(Of MainForm5)())
		Assert.Equal({"C1", "N1", "1", "5", "6", "2"}, Texts(Open(Of MainForm2)().Sheet, 0, 6))
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub NameOutsideTheMasterListFailsOnItsCell()
		NewFolder()
		Dim f As MainForm2 = OpenMainForm2("C1", "ZZ", "0", "5", "6", "2")
		TestUi.Answer(DialogResult.OK)
		f.ConfirmButton.PerformClick()
		Assert.Equal({0, 1}, {f.Sheet.ActiveRowIndex, f.Sheet.ActiveColumnIndex})
		Assert.Null(TestUi.OpenForm(Of CleanupForm)())
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub ValueOverItsLimitPaintsTheRowRed()
		NewFolder()
		Dim f As MainForm2 = OpenMainForm2("C1", "N1", "0", "20", "6", "2")
		f.Sheet.SetActiveCell(0, 3)
		' Tab leaves the value cell as a user does, which raises LeaveCell.
		TestUi.Press(f.Spread, Keys.Tab)
		Assert.All(Enumerable.Range(0, 6), Sub(c) Assert.Equal(Color.Red, f.Sheet.Cells(0, c).BackColor))
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub InsertAndDeleteKeepTheSheetsRows()
		NewFolder()
		Dim f As MainForm2 = OpenMainForm2("C1")
		f.Sheet.SetActiveCell(0, 0)
		Dim menu As ToolStripItemCollection = f.Spread.ContextMenuStrip.Items
		menu(3).PerformClick()
		Assert.Equal({"", "C1"}, {f.Sheet.Cells(0, 0).Text, f.Sheet.Cells(1, 0).Text})
		Assert.Equal(6000, f.Sheet.RowCount)
		menu(4).PerformClick()
		Assert.Equal("C1", f.Sheet.Cells(0, 0).Text)
		Assert.Equal(6000, f.Sheet.RowCount)
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub MainForm6InsertKeepsACodeAtTheBottomAndDeleteKeepsTheRows()
		NewFolder()
		Dim f As MainForm6 = OpenMainForm6("C1")
		f.SheetView.Cells(5999, 0).Text = "Z9"
		f.SheetView.SetActiveCell(0, 0)
		TestUi.Press(f.Spread, Keys.Shift Or Keys.Down)
		' Two rows would push Z9 off the sheet: the warning is answered and nothing moves.
		TestUi.Answer(DialogResult.OK)
		f.InsertToolStripMenuItem.PerformClick()
		Assert.Equal({"C1", "Z9"}, {f.SheetView.Cells(0, 0).Text, f.SheetView.Cells(5999, 0).Text})
		f.DeleteToolStripMenuItem.PerformClick()
		Assert.Equal({"", "Z9"}, {f.SheetView.Cells(0, 0).Text, f.SheetView.Cells(5997, 0).Text})
		Assert.Equal(6000, f.SheetView.RowCount)
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub ValueWithTrailingTextIsSavedAsItsNumber()
		NewFolder()
		OpenMainForm6("C1", "N1", "5m", "2").Button2.PerformClick()
		Assert.Equal("5", Open(Of MainForm6)().SheetView.Cells(0, 2).Text)
		OpenMainForm2("C1", "N1", "0", "5m", "6", "2").SaveButton.PerformClick()
		Assert.Equal("5", Open(Of MainForm2)().Sheet.Cells(0, 3).Text)
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub DebugConfirmWritesTheVisibleRowsAsEdited()
		NewFolder()
		MainForm._debugMode = True
		Dim rows(2) As GridCalculator.GridRow
		For i As Integer = 1 To 2
			rows(i) = New GridCalculator.GridRow With {.RowNo = CShort(i), .Code = "C" & i, .Name = "N1", .Value = 5, .Count = 1}
		Next
		GridCalculator.FilterTableFileIO(1, 2, rows, Nothing)
		' No filter: every row is written with its edit; MainForm4 is closed as it opens.
		Dim f As MainForm6 = Open(Of MainForm6)()
		f.SheetView.Cells(0, 2).Text = "7"
		f.SheetView.Cells(0, 3).Text = "40000"
		TestUi.Answer(DialogResult.Cancel)
		f.Button1.PerformClick()
		Assert.Equal({7.0F, 5.0F}, FilteredTable().Skip(1).Select(Function(r) r.Value))
		' No check runs here: a count past what the record holds is cut to it.
		Assert.Equal(Short.MaxValue, FilteredTable()(1).Count)
		' Filtered to C1, whose value is blank: the visible row is written with 0.
		f = Open(Of MainForm6)()
		f.SheetView.Cells(0, 2).Text = ""
		GetType(FarPoint.Win.Spread.HideRowFilter).GetMethod("SetFilter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.SheetView.RowFilter, {0, "C1"})
		TestUi.Answer(DialogResult.Cancel)
		f.Button1.PerformClick()
		Assert.Equal({"C1"}, FilteredTable().Skip(1).Select(Function(r) Trim(r.Code)))
		Assert.Equal(0.0F, FilteredTable()(1).Value)
		' MainForm2 with no filter writes what the grid holds.
		TestUi.Answer(DialogResult.Cancel)
		OpenMainForm2("C3", "N1", "0", "4", "6", "2").ConfirmButton.PerformClick()
		Assert.Equal({"C3"}, FilteredTable().Skip(1).Select(Function(r) Trim(r.Code)))
		MainForm._debugMode = False
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub MainForm6TableReadsBackInMainForm2()
		NewFolder()
		Dim f As MainForm6 = OpenMainForm6("C1", "N1", "5", "2")
		f.Button2.PerformClick()
		Dim g As MainForm2 = Open(Of MainForm2)()
		Assert.Equal({"C1", "N1", "5", "2"}, {0, 1, 3, 5}.Select(Function(c) Trim(g.Sheet.Cells(0, c).Text)))
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub SortOrdersByTheNamesNumberParts()
		NewFolder()
		Dim f As MainForm6 = Open(Of MainForm6)()
		Dim names() As String = {"2-1", "1-10", "1-2"}
		For r As Integer = 0 To 2
			f.SheetView.Cells(r, 0).Text = "C" & r
			f.SheetView.Cells(r, 1).Text = names(r)
		Next
		f.LineupToolStripMenuItem.PerformClick()
		Assert.Equal({"1-2", "1-10", "2-1"}, Enumerable.Range(0, 3).Select(Function(r) f.SheetView.Cells(r, 1).Text))
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub PrintTakesFourColumnsAndOneBlankRow()
		NewFolder()
		Dim f As MainForm6 = OpenMainForm6("C1", "N1", "5", "2")
		TestUi.Answer(DialogResult.Cancel)
		f.PrintToolStripMenuItem.PerformClick()
		Assert.Equal(4, PrintPreviewForm._paperCode)
		Assert.Equal({3, 1}, {GridCalculator.ItemTable.GetUpperBound(0), GridCalculator.ItemTable.GetUpperBound(1)})
		Assert.Equal({"C1", "N1", "5", "2"}, Enumerable.Range(0, 4).Select(Function(c) GridCalculator.ItemTable(c, 0)))
		Assert.All(Enumerable.Range(0, 4), Sub(c) Assert.Null(GridCalculator.ItemTable(c, 1)))
		TestUi.CloseAll()
	End Sub
End Class
