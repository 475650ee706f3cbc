''' <summary>
''' SpreadsheetForm, the table editor of menu 3: save and read back, the value check, and a failed
''' table write.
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
	Sub ZeroValueFailsOnItsColumn()
		NewFolder()
		Dim f As SpreadsheetForm = OpenEditor("C1", "N1", "2", "0", "4")
		TestUi.Answer(DialogResult.OK)
		f.FirstButton.PerformClick()
		Assert.Equal(3, f.SheetView.ActiveColumnIndex)
		Assert.True(f.Visible)
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub FailedWriteKeepsTheFormOpen()
		' A folder in the table file's place makes the write fail, so cdc returns -1.
		IO.Directory.CreateDirectory(NewFolder() & StringTable.TextAt4392Len10())
		Dim f As SpreadsheetForm = OpenEditor("C1", "N1", "2", "3", "4")
		f.FirstButton.PerformClick()
		Assert.Equal(-1, GridCalculator.cdc())
		Assert.True(f.Visible)
		Assert.Null(TestUi.OpenForm(Of CleanupForm)())
		TestUi.CloseAll()
	End Sub
End Class
