''' <summary>
''' PrintPreviewForm and ReportPrinter: the report a paper code asks for and printing a page
''' range. They need the PDF printer stand-in (CUPS).
''' </summary>
Public Class PrintTests

	''' <summary>Fills ItemTable with rows of three columns and one blank row, as the screens do, and opens the preview of paper code 2.</summary>
	Private Shared Function OpenList(rows As Integer) As PrintPreviewForm
		ReDim GridCalculator.ItemTable(2, rows)
		For r As Integer = 0 To rows - 1
			GridCalculator.ItemTable(0, r) = "Item" & r
			GridCalculator.ItemTable(1, r) = CStr(r)
			GridCalculator.ItemTable(2, r) = CStr(r * 2)
		Next
		PrintPreviewForm._paperCode = 2
		Dim form As New PrintPreviewForm()
		form.Show()
		Application.DoEvents()
		Return form
	End Function

	''' <summary>Whether any pixel in the box (millimetres, on a 100 dpi page) is dark.</summary>
	Private Shared Function Inked(page As Bitmap, left As Single, top As Single, right As Single, bottom As Single) As Boolean
		For x As Integer = CInt(left / 0.254) To CInt(right / 0.254)
			For y As Integer = CInt(top / 0.254) To CInt(bottom / 0.254)
				If page.GetPixel(x, y).GetBrightness() < 0.5 Then Return True
			Next
		Next
		Return False
	End Function

	''' <summary>Renders the first page of the command list on a white A4 page of 100 dpi.</summary>
	Private Shared Function RenderFirstPage(form As PrintPreviewForm) As Bitmap
		Dim page As New Bitmap(827, 1169)
		page.SetResolution(100, 100)
		Using g As Graphics = Graphics.FromImage(page)
			g.Clear(Color.White)
			ReportPrinter.CurrentIndex = 0
			ReportPrinter.RenderPage(New System.Drawing.Printing.PrintPageEventArgs(g, New Rectangle(0, 0, 827, 1169), New Rectangle(0, 0, 827, 1169), form.DocumentSource.DefaultPageSettings))
		End Using
		Return page
	End Function

	<Fact>
	Sub ThreeRowsOfCode2RenderOnTheFirstPage()
		Dim form As PrintPreviewForm = OpenList(3)
		Using page As Bitmap = RenderFirstPage(form)
			' reportB4 stands row r's first column on y 45 + 5r, from x 45; the fourth row is empty.
			For r As Integer = 0 To 3
				Assert.Equal(r < 3, Inked(page, 46.5, 41.5 + 5 * r, 70, 44 + 5 * r))
			Next
		End Using
		TestUi.CloseAll()
	End Sub

	<Fact>
	Sub LandscapeBuildsThePagesAgain()
		OpenList(60).LandscapeOption.Checked = True
		' 46 rows fit on a portrait A4 page and 29 on a landscape one.
		Assert.Equal(3, PrintPreviewForm._pageNumber)
		TestUi.CloseAll()
	End Sub

	''' <summary>Chooses pages 2 to 3 in the print dialog and accepts it, as a user does.</summary>
	<Fact>
	Sub PageRange2To3PrintsExactlyThosePages()
		Dim form As PrintPreviewForm = OpenList(150)
		Dim marks() As Integer = ReportPrinter.PageMarks.Clone()
		Assert.True(marks.Length >= 5, "the preview drew the four pages")
		Dim pageStarts As New List(Of Integer)
		AddHandler form.DocumentSource.PrintPage, Sub(s, e) pageStarts.Add(ReportPrinter.CurrentIndex)
		TestUi.WhenModal(Sub(dialog)
							 Dim controls As New List(Of Control)
							 Dim add As Action(Of Control) = Sub(c)
																 controls.Add(c)
																 For Each child As Control In c.Controls
																	 add(child)
																 Next
															 End Sub
							 add(dialog)
							 controls.OfType(Of RadioButton)().ElementAt(1).Checked = True
							 Dim boxes = controls.Where(Function(c) c.GetType() Is GetType(TextBox)).ToList()
							 boxes(0).Text = "2"
							 boxes(1).Text = "3"
							 DirectCast(dialog.AcceptButton, Button).PerformClick()
						 End Sub)
		form.PrintCommand.PerformClick()
		Assert.Equal({marks(1), marks(2)}, pageStarts)
		Assert.True(form.IsDisposed)
		' A preview opened after printing builds and shows its report again.
		Assert.True(OpenList(3).PreviewDialog.Visible)
		Assert.Equal(1, PrintPreviewForm._pageNumber)
		TestUi.CloseAll()
	End Sub

	''' <summary>A culture that writes a comma as the decimal sign keeps a line at y 20.9 mm there.</summary>
	<Fact>
	Sub FractionalPositionsStayUnderACommaCulture()
		Dim form As PrintPreviewForm = OpenList(0)
		Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
		Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
		Try
			ReportPrinter.ClearLines()
			ReportPrinter.AppendLineCommand(20, 20.9!, 60, 20.9!)
			ReportPrinter.AppendFlagCommand(True, "A4", 0)
			Using page As Bitmap = RenderFirstPage(form)
				Assert.True(Inked(page, 30, 20.6, 50, 21.2))
				Assert.False(Inked(page, 30, 19.7, 50, 20.3))
			End Using
		Finally
			Threading.Thread.CurrentThread.CurrentCulture = culture
		End Try
		TestUi.CloseAll()
	End Sub
End Class
