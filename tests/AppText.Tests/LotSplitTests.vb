''' <summary>
''' MainForm4, the lot split: the fit of the filtered table through pnSection, and its stop.
''' </summary>
Public Class LotSplitTests

	''' <summary>
	''' Writes three piece types as the filtered table (sides 40x20 once, 60x10 once, 20x10 twice)
	''' and opens MainForm4, which runs the fit when activated.
	''' </summary>
	Private Function RunFit(Optional onSections As EventHandler = Nothing) As MainForm4
		TestUi.UseTempFolders()
		Dim sides(,) As Integer = {{40, 20, 1}, {60, 10, 1}, {20, 10, 2}}
		Dim rows(3) As GridCalculator.GridRow
		For i As Integer = 1 To 3
			rows(i).RowNo = CShort(i)
			rows(i).Value = sides(i - 1, 0)
			rows(i).Value2 = sides(i - 1, 1)
			rows(i).Count = CShort(sides(i - 1, 2))
		Next
		GridCalculator.FilterTableFileIO(1, 3, rows, Nothing)
		Dim f As New MainForm4
		If onSections IsNot Nothing Then AddHandler f.Label5.TextChanged, onSections
		f.Show()
		Dim until As Date = Now.AddSeconds(10)
		Do Until (f.IsFinished And Not GridCalculator.JobRunning) Or Now > until
			Application.DoEvents()
		Loop
		Return f
	End Function

	Private Function Field(f As MainForm4, name As String) As Object
		Return GetType(MainForm4).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
	End Function

	<Fact>
	Sub ThreeTypesFillTwoSections()
		' Section 60x20: the 40x20 base, then two 20x10 turned (-3) in its strip; each of the five
		' stages ends with 0. Section 2 takes the 60x10.
		Dim f As MainForm4 = RunFit()
		Assert.Equal({1, -3, -3, 0, 0, 0, 0, 0, 2, 0, 0, 0, 0, 0}, CType(Field(f, "PndOrder"), Integer()).Skip(1).Take(14))
		Assert.Equal(14, CInt(Field(f, "PoCnt")))
		Assert.Equal({0, 0, 0}, CType(Field(f, "fPNCnt"), Integer()).Skip(1))
		Assert.Equal({"4", "2", "14"}, {f.Label2.Text, f.Label5.Text, f.Label8.Text})
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub MODerrStopsTheRun()
		Dim f As MainForm4 = RunFit(Sub(s, e) If CType(s, Label).Text = "1" Then GridCalculator.StopRequested = True)
		Assert.Equal({0, 1, 0}, CType(Field(f, "fPNCnt"), Integer()).Skip(1))
		Assert.Equal("1", f.Label5.Text)
		Assert.False(GridCalculator.JobRunning)
		GridCalculator.StopRequested = False
		TestUi.CloseAll()
	End Sub
End Class
