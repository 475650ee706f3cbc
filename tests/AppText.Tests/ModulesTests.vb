''' <summary>
''' The shared modules: the tables, the check against the master list, the settings store, the
''' sort keys, and ListViewItemComparer.
''' </summary>
Public Class ModulesTests

	Private Shared Function Row(code As String, name As String, value As Single) As GridCalculator.GridRow
		Return New GridCalculator.GridRow With {.RowNo = 1, .Code = code, .Name = name, .Flag = 2, .Value = value, .Value2 = 0.1F, .Count = 3, .Status = -1}
	End Function

	<Fact>
	Sub TableReadsBackWithTextsOf32()
		TestUi.UseTempFolders()
		Dim rows() As GridCalculator.GridRow = {Nothing, Row(New String("c"c, 40), "n", 1.5F), Row("", "x", 2)}
		GridCalculator.TableFileIO(1, 2, rows, StringTable.TextAt13354Len8())
		Dim count As Integer
		Dim read() As GridCalculator.GridRow = Nothing
		GridCalculator.TableFileIO(0, count, read, StringTable.TextAt13354Len8())
		Assert.False(GridCalculator.FileErrorFlg)
		Assert.Equal(2, count)
		Assert.Equal(New String("c"c, 32), read(1).Code)
		For i As Integer = 1 To 2
			rows(i).Code = LSet(rows(i).Code, 32)
			rows(i).Name = LSet(rows(i).Name, 32)
		Next
		Assert.Equal(rows, read)
		Assert.Equal(0, GridCalculator.cdc())
	End Sub

	<Fact>
	Sub BadTableFileSetsFileErrorFlg()
		Dim folder As String = TestUi.UseTempFolders()
		IO.File.WriteAllText(folder & CStr(StringTable.TextAt4472Len10()), "1" & ControlChars.Tab & "x")
		Dim count As Integer = 5
		Dim read() As GridCalculator.GridRow = Nothing
		GridCalculator.TableFileIO(0, count, read, Nothing)
		Assert.True(GridCalculator.FileErrorFlg)
		Assert.Equal(0, count)
	End Sub

	<Fact>
	Sub CalculateCableGivesEachResult()
		TestUi.UseTempFolders()
		Dim rates(,) As String = {{"", "10", ""}, {"", "5", ""}}
		GridCalculator.WriteMasterList({"", "A", "B"}, rates, 2)
		Dim names() As String = Nothing
		Assert.Equal(2, GridCalculator.ReadMasterList(names, rates))
		Dim result As Integer, limit As Single, texts() As String = Nothing, values() As Single = Nothing, text As String = Nothing, value As Single
		Dim check = Function(v1 As Single, v2 As Single, name As String)
						GridCalculator.CalculateCable(result, v1, v2, name, texts, values, values, limit, values, values, texts, value, value, text, value, value)
						Return result
					End Function
		Assert.Equal(0, check(8, 4, "C"))
		Assert.Equal(1, check(8, 4, "B"))
		Assert.Equal(-1, check(8, 6, "A"))
		Assert.Equal(2, check(8, 4, "A"))
		Assert.Equal(10, limit)
	End Sub

	<Fact>
	Sub SettingIsReadBackAfterNewStart()
		Dim folder As String = TestUi.UseTempFolders()
		AppSettings.SaveSetting("a", "k", "1")
		AppSettings.SaveSetting("b", "k", "2")
		AppSettings.SaveSetting("a", "k", "3")
		AppSettings.SettingsPath = IO.Path.Combine(folder, "other.ini")
		Assert.Equal("", AppSettings.GetSetting("a", "k"))
		AppSettings.SettingsPath = IO.Path.Combine(folder, "settings.ini")
		Assert.Equal("3", AppSettings.GetSetting("a", "k"))
		Assert.Equal("2", AppSettings.GetSetting("b", "k"))
	End Sub

	<Fact>
	Sub SortKeysAreTheTwoNumberParts()
		Assert.Equal("12", AppSettings.MajorNumber("CV12-3.5"))
		Assert.Equal("3.5", AppSettings.MinorNumber("CV12-3.5"))
		Assert.Equal("", AppSettings.MinorNumber("CV12"))
		Assert.Equal(0, Val(AppSettings.MajorNumber("CV")))
	End Sub

	<Fact>
	Sub ComparerSortsTextNumberAndDateBothWays()
		Dim items() As ListViewItem = {New ListViewItem({"b", "10", "2020-01-02"}), New ListViewItem({"a", "9", "2020-01-10"}), New ListViewItem({"c", "100", "2019-12-31"})}
		Dim types() As ListViewItemComparer.SortDataType = {ListViewItemComparer.SortDataType.Text, ListViewItemComparer.SortDataType.Number, ListViewItemComparer.SortDataType.Date}
		Dim expected()() As String = {New String() {"a", "b", "c"}, New String() {"a", "b", "c"}, New String() {"c", "b", "a"}}
		For column As Integer = 0 To 2
			Dim comparer As New ListViewItemComparer(column, SortOrder.Ascending, types(column))
			Array.Sort(items, comparer)
			Assert.Equal(expected(column), items.Select(Function(i) i.Text))
			comparer.Column = column
			Array.Sort(items, comparer)
			Assert.Equal(expected(column).Reverse(), items.Select(Function(i) i.Text))
		Next
	End Sub

End Class
