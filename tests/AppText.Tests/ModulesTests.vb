''' <summary>
''' The shared modules: a table that cannot be read, the check against the master list, and
''' ListViewItemComparer.
''' </summary>
Public Class ModulesTests

	<Fact>
	Sub BadTableFileSetsFileErrorFlg()
		Dim folder As String = TestUi.UseTempFolders()
		' A file with a StringTable name holds "1", a tab and "x", content the table reader cannot
		' parse.
		IO.File.WriteAllText(folder & CStr(StringTable.TextAt4472Len10()), "1" & ControlChars.Tab & "x")
		' count starts at 5, so the assertion of 0 shows that a failed read resets it.
		Dim count As Integer = 5
		Dim read() As GridCalculator.GridRow = Nothing
		GridCalculator.TableFileIO(0, count, read, Nothing)
		Assert.True(GridCalculator.FileErrorFlg)
		Assert.Equal(0, count)
	End Sub

	<Fact>
	Sub CalculateCableGivesEachResult()
		TestUi.UseTempFolders()
		' Entry 0 of names stays unused. rates(0, 1) = "10" and rates(1, 1) = "5" give A the two
		' limits 10 and 5, and B none; ReadMasterList refills names and rates and returns the
		' count, 2.
		Dim rates(,) As String = {{"", "10", ""}, {"", "5", ""}}
		GridCalculator.WriteMasterList({"", "A", "B"}, rates, 2)
		Dim names() As String = Nothing
		Assert.Equal(2, GridCalculator.ReadMasterList(names, rates))
		Dim result As Integer, texts() As String = Nothing, values() As Single = Nothing, text As String = Nothing, value As Single
		Dim check = Function(v1 As Single, v2 As Single, name As String)
						' The same variables are passed to several ByRef parameters, and only
						' result is read.
						GridCalculator.CalculateCable(result, v1, v2, name, texts, values, values, value, values, values, texts, value, value, text, value, value)
						Return result
					End Function
		' C is not in the list, which gives 0; B has no limits, giving 1; for A, 8 ≤ 10 and 4 ≤ 5
		' give 2, while 6 > 5 gives -1.
		Assert.Equal(0, check(8, 4, "C"))
		Assert.Equal(1, check(8, 4, "B"))
		Assert.Equal(-1, check(8, 6, "A"))
		Assert.Equal(2, check(8, 4, "A"))
	End Sub

	<Fact>
	Sub ComparerSortsTextNumberAndDateBothWays()
		' Each column orders differently from plain string order: numerically 9 < 10 < 100, where
		' text would put "10" and "100" before "9", and by date 2019-12-31 comes first, giving c,
		' b, a.
		Dim items() As ListViewItem = {New ListViewItem({"b", "10", "2020-01-02"}), New ListViewItem({"a", "9", "2020-01-10"}), New ListViewItem({"c", "100", "2019-12-31"})}
		Dim types() As ListViewItemComparer.SortDataType = {ListViewItemComparer.SortDataType.Text, ListViewItemComparer.SortDataType.Number, ListViewItemComparer.SortDataType.Date}
		Dim expected()() As String = {New String() {"a", "b", "c"}, New String() {"a", "b", "c"}, New String() {"c", "b", "a"}}
		For column As Integer = 0 To 2
			Dim comparer As New ListViewItemComparer(column, SortOrder.Ascending, types(column))
			Array.Sort(items, comparer)
			Assert.Equal(expected(column), items.Select(Function(i) i.Text))
			' Assigning the same column again reverses the order, as the second sort expects the
			' reverse sequence.
			comparer.Column = column
			Array.Sort(items, comparer)
			Assert.Equal(expected(column).Reverse(), items.Select(Function(i) i.Text))
		Next
	End Sub

End Class
