''' <summary>
''' MainForm8: a delimited file read into its grid, and no closing while it reads.
''' </summary>
Public Class DelimitedFileTests
	<Fact>
	Sub ThreeLinesFillThreeRowsAndAQuotedDelimiterStaysInItsField()
		' d separates the fields and q encloses one, as the expected cells below show.
		Dim d As String = CStr(StringTable.ReadText160Length2())
		Dim q As String = CStr(StringTable.ReadText3148Length2())
		Dim file As String = TestUi.UseTempFolders() & "in.txt"
		' The second line wraps c, d and d in q, so the delimiter inside must stay in its field
		' rather than split it.
		IO.File.WriteAllLines(file, {"a" & d & "b", q & "c" & d & "d" & q & d & "e", "f"})
		Dim form As New MainForm8
		form.Show()
		form.TextBox1.Text = file
		form.Button2.PerformClick()
		Dim sheet As FarPoint.Win.Spread.SheetView = form.FpSpread1.ActiveSheet
		Assert.Equal(3, sheet.RowCount)
		' Row 2 has one field, so its second cell stays empty.
		Assert.Equal({"a", "b", "c" & d & "d", "e", "f", ""}, {sheet.Cells(0, 0).Text, sheet.Cells(0, 1).Text, sheet.Cells(1, 0).Text, sheet.Cells(1, 1).Text, sheet.Cells(2, 0).Text, sheet.Cells(2, 1).Text})
		Assert.Equal("3", form.TextBox2.Text)
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub ClosingIsRefusedWhileTagIsSet()
		Dim form As New MainForm8
		form.Show()
		' While Tag is set, Close is refused and the form stays visible.
		form.Tag = "x"
		form.Close()
		Assert.True(form.Visible)
		' Clearing Tag lets Button3 close the form.
		form.Tag = ""
		form.Button3.PerformClick()
		Assert.False(form.Visible)
		TestUi.CloseAll()
	End Sub
End Class
