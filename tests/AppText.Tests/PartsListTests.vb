''' <summary>
''' MainForm9, the temporary parts list: the inspected counts of the inspection files are
''' subtracted from the stock of the parts list.
''' </summary>
Public Class PartsListTests
	''' <summary>
	''' Writes the parts list (codes A and B, stock 10 and 20), the inspection lines (file, part
	''' code) and each inspection file given as (file name, counts of its lines).
	''' </summary>
	Private Shared Sub WriteKensa(lines(,) As String, ParamArray files() As Object)
		Dim folder As String = IO.Path.Combine(TestUi.UseTempFolders(), "kensa")
		IO.Directory.CreateDirectory(folder)
		Dim parts(,) As String = {{"A", "B"}, {"a", "b"}, {"", ""}, {"", ""}, {"", ""}, {"10", "20"}}
		ListFileIO(1, parts, IO.Path.Combine(folder, "buhin.dat"), 5)
		ListFileIO(1, lines, IO.Path.Combine(folder, "tenken.dat"), 1)
		For i As Integer = 0 To files.Length - 1 Step 2
			Dim counts() As Short = files(i + 1)
			Using w As New IO.BinaryWriter(IO.File.Create(IO.Path.Combine(folder, files(i))))
				w.Write(New Byte(31) {})
				For k As Integer = 0 To 3000
					w.Write(CShort(If(k = 0, counts.Length, If(k <= counts.Length, counts(k - 1), 0))))
					w.Write(CShort(0))
				Next
				w.Write(CShort(0))
			End Using
		Next
	End Sub

	Private Shared Function Stock() As String()
		Dim form As New MainForm9 With {.Tag = "CalcFlag"}
		form.Show()
		Application.DoEvents()
		Return {form.Sheet.Cells(0, 5).Text, form.Sheet.Cells(1, 5).Text}
	End Function

	<Fact>
	Sub TwoInspectionFilesAreSubtractedFromStock()
		WriteKensa({{"A", "B", "A"}, {"1", "1", "2"}}, "ken1.dat", New Short() {3, 4}, "kendan2.dat", New Short() {5})
		Assert.Equal({"2", "16"}, Stock())
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub MissingFileDoesNotShiftTheCountsOfTheOthers()
		WriteKensa({{"A", "B"}, {"1", "2"}}, "ken2.dat", New Short() {4})
		Assert.Equal({"10", "16"}, Stock())
		TestUi.CloseAll()
	End Sub
End Class
