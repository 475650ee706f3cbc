' Builds report pages as a list of drawing commands, shows them in a print preview beside
' paper-size and orientation options, and then prints a chosen page range. Load points the shared
' document, dialog and preview fields at this form's components and lists the printer's papers.
' Choosing a paper or an orientation runs BuildReport, which converts the page to millimetres and
' restarts the page counters. It then lets the routine that _paperCode picks append frames, rules,
' labels and page-break flags to ReportPrinter, and ends with an end flag. The list routines walk
' GridCalculator.ItemTable item by item, one row every 5 units; when a row no longer fits they
' append a page flag and a fresh header, then retry that row. The document's page events hand each
' page to ReportPrinter, and printing_set_printers maps the dialog's page range onto
' ReportPrinter's page marks before it prints and disposes the job.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Text

Public Class PrintPreviewForm

    '------ Drawing廣域變數宣言 ------
    Friend Shared _skipPageCount As Boolean
    ''' <summary>
    ''' Picks the report BuildReport appends: 2, 4, 5 and 6 choose a list and 9 or 10 the slip page.
    ''' printing_set_printers reads it again to widen the page range for the slip codes.
    ''' </summary>
    Friend Shared _paperCode As Integer
    ''' <summary>
    ''' Number of pages laid out so far. BuildReport starts it at 1 and each page break raises it by
    ''' one, so after a build it is the page count that printing_set_printers offers as the last
    ''' page.
    ''' </summary>
    Friend Shared _pageNumber As Integer
    Friend Shared _reportCache As Object
    Friend Shared _displayCounter As Integer
    Friend _selectedPaperKind As PaperKind
    Private ms_x1 As Integer
    Private ms_y1 As Integer
    Private md_paper_ds As PaperKind
    Private md_paper As PaperKind
    Private bar_page As Long = 12038
    Private Port_flag As Integer = 0
    Private print_table As String(,) = New String(-1, -1) {}
    Private draw_loop As String
    Private draw_loopend As String
    Private fon_head_name As String
    Private fon_body_name As String
    Private fon_data_name As String
    Private print_title As String
    Private vh_cnt As Integer
    Private font_name As String
    Private h_data As String() = New String(-1) {}
    Private setwidth1_x As Single
    Private setwidth1_y As Single
    Private page_text As String
    Private init_top As Single
    Private font_size As Single
    Private back_color As Integer
    Private report_key As String
    Private s_page As Integer
    Private line_spacing As Single
    ''' <summary>
    ''' Filled together with m_detail by GridCalculator.TableFileIO. The scroll lists read m_detail
    ''' from index 1 through this count, so element 0 is never printed.
    ''' </summary>
    Private mf_detail_count As Integer
    Private m_detail() As GridCalculator.GridRow
    Friend Shared _reportTitle As String
    Friend Shared _reportSubject As String
    ''' <summary>
    ''' Line weight for the inner rules of the scroll lists and the layout drawing. Frames, outer
    ''' column lines and the rules at the top and bottom of a header are appended at 1.0 instead.
    ''' </summary>
    Private draw_thickness As Single = 0.3
    ''' <summary>
    ''' The text size passed to every header and row label. printing_set_printers sets it to 1 when
    ''' the user narrows the page range and to 0 after printing.
    ''' </summary>
    Private head_color As Integer = 3

    ''' <summary>
    ''' Second number in each page label. It rises with _pageNumber at every break unless
    ''' _skipPageCount is set, and BuildReport puts it back to 1 before each build.
    ''' </summary>
    Friend Shared _pageCounter As Integer = 1
    ''' <summary>
    ''' The instances created here serve only until Load replaces them with this form's own
    ''' PreviewDialog, DocumentSource and PrintDialogBox.
    ''' </summary>
    Friend Shared _previewHost As New PrintPreviewDialog()
    Friend Shared _documentHost As New PrintDocument()
    Friend Shared _dialogHost As New PrintDialog()

    ''' <summary>
    ''' Win32 call in winspool.drv that writes the default printer's name into pszBuffer. pcchBuffer
    ''' goes in as the buffer's size in characters and comes back as the size used or needed; False
    ''' means the call did not succeed.
    ''' </summary>
    <DllImport("winspool.drv", CharSet:=CharSet.Auto)> Private Shared Function GetDefaultPrinter(ByVal pszBuffer As System.Text.StringBuilder, ByRef pcchBuffer As Integer) As Boolean

    End Function

    ''' <summary>
    ''' Only these three handlers are attached by hand. The form events, the close button's mouse
    ''' click, the paper selector and the preview window use Handles clauses, and the document and
    ''' preview-control handlers are attached in Load once the shared fields point at this form's
    ''' components.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler PortraitOption.CheckedChanged, AddressOf PortraitOption_CheckedChanged
        AddHandler CloseCommand.PreviewKeyDown, AddressOf CloseCommand_PreviewKeyDown
        AddHandler PrintCommand.Click, AddressOf PrintCommand_Click
    End Sub

    ''' <summary>
    ''' Takes this form's document, print dialog and preview as the shared hosts (printing disposes
    ''' the ones before), offers the printer's paper sizes and the orientation, builds the report
    ''' that _paperCode asks for and shows it in the preview beside the options.
    ''' </summary>
    Private Sub PrintPreviewForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' From here on every report routine and handler reaches the job through these shared
        ' fields, so they must name this form's components before any handler is attached or
        ' BuildReport runs.
        _documentHost = DocumentSource
        _dialogHost = PrintDialogBox
        _previewHost = PreviewDialog
        GridCalculator.ActiveDocument = _documentHost
        ' The preview records every page end, which the print dialog's page range starts from.
        GridCalculator.SplitMode = 0
        ' Attached here and taken off again in PrintCommand_Click before printing_set_printers
        ' adds them back, which keeps one copy of each handler on the document at a time.
        AddHandler _documentHost.QueryPageSettings, AddressOf Document_QueryPageSettings
        AddHandler _documentHost.PrintPage, AddressOf Document_PrintPage
        ' The wheel and key handlers sit on the inner PrintPreviewControl, the control that Shown
        ' gives the focus to.
        AddHandler _previewHost.PrintPreviewControl.MouseWheel, AddressOf PreviewControl_MouseWheel
        AddHandler _previewHost.PrintPreviewControl.PreviewKeyDown, AddressOf PreviewControl_PreviewKeyDown
        ' Each name is added as plain text, so the SelectedItem assignment below matches by the
        ' name string; if two sizes share a name, the first one is selected.
        For Each paper As PaperSize In _documentHost.PrinterSettings.PaperSizes
            PaperSizeSelector.Items.Add(paper.PaperName)
        Next
        ' The option mirrors the document's orientation. PortraitOption_CheckedChanged writes the
        ' value back from LandscapeOption.Checked and rebuilds.
        LandscapeOption.Checked = _documentHost.DefaultPageSettings.Landscape
        ' Choosing the document's paper in the selector builds the report (ApplySelectedPaperSize);
        ' a paper the selector does not list leaves that to here.
        PaperSizeSelector.SelectedItem = _documentHost.DefaultPageSettings.PaperSize.PaperName
        If PaperSizeSelector.SelectedIndex = -1 Then BuildReport()
        ' Show is non-modal, so this form's options stay usable beside the preview. Closing the
        ' preview window closes this form too, through PreviewDialog_FormClosing.
        _previewHost.Show()
    End Sub

    ''' <summary>
    ''' The wheel and the keys go to the control with the focus, so the preview takes it once the
    ''' form is up.
    ''' </summary>
    Private Sub PrintPreviewForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        _previewHost.PrintPreviewControl.Focus()
    End Sub

    ''' <summary>
    ''' Closing disposes the form and its preview, so an opener's default instance starts afresh.
    ''' </summary>
    Private Sub PrintPreviewForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the command list of the report that _paperCode asks for on the document's paper and
    ''' orientation, ends it with the end-of-job flag and has the preview draw it again.
    ''' </summary>
    Private Sub BuildReport()
        ' Read afresh on every build, so a rebuild after a paper or orientation change uses the
        ' new values. The same name and orientation go into the opening call and the closing flag.
        Dim paperName As String = _documentHost.DefaultPageSettings.PaperSize.PaperName
        ' CInt of a Boolean gives -1 for True and 0 for False, so landscape reaches ReportPrinter
        ' as -1; only the test against 0 below depends on the value.
        Dim orientation As Integer = CInt(_documentHost.DefaultPageSettings.Landscape)
        ' The page in the reports' unit, the millimetre (the paper size is in hundredths of an
        ' inch), turned for landscape. A list's page label ends 20 from the right edge and its rows
        ' 17 above the foot, which on A4 portrait is the fY 280 the lists count with.
        Dim pageWidth As Single = _documentHost.DefaultPageSettings.PaperSize.Width * 0.254!
        Dim pageHeight As Single = _documentHost.DefaultPageSettings.PaperSize.Height * 0.254!
        ' Swap exchanges the two values in place. Landscape A4 becomes about 296.9 wide and 210.1
        ' high, so the lists then get fX near 276.9 and fY near 193.1.
        If orientation <> 0 Then
            GridCalculator.Swap(pageWidth, pageHeight)
        End If
        ' Called ahead of every Append below, with the same paper name and orientation that the
        ' closing flag carries.
        ReportPrinter.BeginDocument(paperName, orientation)
        ReportPrinter.ResetPageMarks()
        ' Both counters restart here because the report routines only ever add to them. Without
        ' this, a rebuild would number its pages on from the previous build's last page, and the
        ' dialog would offer too many pages.
        _pageNumber = 1
        _pageCounter = 1
        ' The lists get the reduced size and the slip page gets the whole page. A _paperCode with
        ' no case appends nothing here, leaving only the closing flag.
        Select Case _paperCode
            Case 2
                reportB4(pageWidth - 20, pageHeight - 17)
            Case 4
                report_8(pageWidth - 20, pageHeight - 17)
            Case 5
                report_9(pageWidth - 20, pageHeight - 17)
            Case 6
                reportA4(pageWidth - 20, pageHeight - 17)
            Case 9, 10
                reportC4(pageWidth, pageHeight)
        End Select
        ' False marks the end of the job, where page breaks inside the reports pass True.
        ReportPrinter.AppendFlagCommand(False, paperName, orientation)
        ' InvalidatePreview makes the preview control generate its pages again, which runs the
        ' document's page events over the commands just built.
        _previewHost.PrintPreviewControl.InvalidatePreview()
    End Sub

    Private Sub CloseCommand_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CloseCommand.MouseClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' MouseClick is not raised by the keyboard, so Enter, Space and Escape on the close button
    ''' close the form here; F1 shows help.
    ''' </summary>
    Private Sub CloseCommand_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        Select Case e.KeyCode
            Case Keys.F1
                AppSettings.ShowHelp()
            Case Keys.Enter, Keys.Space, Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' The orientation is baked into every page flag, so the pages are built again.
    ''' </summary>
    Private Sub PortraitOption_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        _documentHost.DefaultPageSettings.Landscape = LandscapeOption.Checked
        BuildReport()
    End Sub

    Private Sub PreviewControl_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        ' Escape closes the preview window, and PreviewDialog_FormClosing then closes this form as
        ' well. F1 opens help, as it does on the close button.
        Select Case e.KeyCode
            Case Keys.F1
                AppSettings.ShowHelp()
            Case Keys.Escape
                _previewHost.Close()
        End Select
    End Sub

    Private Sub PreviewControl_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' On a machine without a wheel this handler does nothing.
        If My.Computer.Mouse.WheelExists Then
            Dim preview As PrintPreviewControl
            ' With Ctrl held, each notch changes the zoom by 0.05 and keeps it below 5. From 1.0
            ' one notch up gives 1.05, while at 4.96 a further notch is refused because 5.01 is
            ' not below 5.
            If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                If e.Delta > 0 Then
                    If _previewHost.PrintPreviewControl.Zoom + 0.05! < 5 Then
                        preview = _previewHost.PrintPreviewControl
                        preview.Zoom = preview.Zoom + 0.05!
                    End If
                ElseIf _previewHost.PrintPreviewControl.Zoom - 0.05! > 0.1! Then
                    preview = _previewHost.PrintPreviewControl
                    preview.Zoom = preview.Zoom - 0.05!
                End If
            ElseIf e.Delta < 0 Then
                preview = _previewHost.PrintPreviewControl
                preview.StartPage = preview.StartPage + 1
            ElseIf _previewHost.PrintPreviewControl.StartPage > 0 Then
                preview = _previewHost.PrintPreviewControl
                preview.StartPage = preview.StartPage - 1
            End If
        End If
    End Sub

    Private Sub Document_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Each page, in the preview or on paper, is drawn by ReportPrinter from the command list
        ' that the last BuildReport left behind.
        ReportPrinter.RenderPage(e)
    End Sub

    Private Sub Document_QueryPageSettings(ByVal sender As Object, ByVal e As QueryPageSettingsEventArgs)
        ' The document raises this before each page's PrintPage. ReportPrinter receives the event
        ' arguments together with the document whose defaults the reports were built on.
        ReportPrinter.ApplyPageOrientation(e, _documentHost)
    End Sub

    ''' <summary>
    ''' printing_set_printers attaches the page handlers itself, so the preview's are taken off
    ''' first. Mono's preview leaves its own print controller on the document, so the document
    ''' gets the printer's back.
    ''' </summary>
    Private Sub PrintCommand_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Without these removals, the two AddHandler calls in printing_set_printers would leave
        ' two copies of each handler on the document, and every page would be rendered twice.
        RemoveHandler _documentHost.QueryPageSettings, AddressOf Document_QueryPageSettings
        RemoveHandler _documentHost.PrintPage, AddressOf Document_PrintPage
        _documentHost.PrintController = New PrintControllerWithStatusDialog(New StandardPrintController())
        printing_set_printers(sender, e)
    End Sub

    ''' <summary>
    ''' Offers the print dialog for the report already built and turns a narrowed range into start
    ''' and stop positions in ReportPrinter's command list. It then prints and disposes the dialog,
    ''' preview, document and this form. On Cancel it returns with all of them in place.
    ''' </summary>
    Private Sub printing_set_printers(ByVal sender As Object, ByVal e As EventArgs)
        '最初にSet
        AddHandler _documentHost.QueryPageSettings, AddressOf Document_QueryPageSettings
        AddHandler _documentHost.PrintPage, AddressOf Document_PrintPage
        ' The dialog works on the shared document, so the paper assignment below made through
        ' _dialogHost.Document lands on _documentHost.
        _dialogHost.Document = _documentHost
        _dialogHost.AllowSomePages = True
        _dialogHost.PrinterSettings.MinimumPage = 1
        ' The range offered runs from 1 to the page count of the last build; a list that broke
        ' four times offers 1 to 5.
        _dialogHost.PrinterSettings.MaximumPage = _pageNumber
        Select Case _paperCode
            ' reportC4 ends its page with a page-break flag without raising _pageNumber, so the
            ' slip codes offer one page more: 1 to 2 after a slip build.
            Case 9, 10
                _dialogHost.PrinterSettings.MaximumPage = _pageNumber + 1
        End Select
        ' The default range is the whole report. The tests after ShowDialog compare FromPage and
        ' ToPage against these bounds to tell whether the user narrowed it.
        _dialogHost.PrinterSettings.FromPage = _dialogHost.PrinterSettings.MinimumPage
        _dialogHost.PrinterSettings.ToPage = _dialogHost.PrinterSettings.MaximumPage

        ' Looks up the printer's own PaperSize with the same name as the document's paper and
        ' assigns it. With no match the document keeps its paper, and Exit For stops at the first
        ' of any duplicate names.
        For i As Integer = 0 To _documentHost.PrinterSettings.PaperSizes.Count - 1
            If _documentHost.PrinterSettings.PaperSizes(i).PaperName = _documentHost.DefaultPageSettings.PaperSize.PaperName Then
                _dialogHost.Document.DefaultPageSettings.PaperSize = _documentHost.PrinterSettings.PaperSizes(i)
                Exit For
            End If
        Next

        If _dialogHost Is Nothing Then '初めてのとき
            _dialogHost = New PrintDialog()
            _dialogHost.PrinterSettings = New PrinterSettings()
        ElseIf _dialogHost.ShowDialog() = DialogResult.OK Then
            ' A FromPage above 1 moves ReportPrinter's start to the mark at index FromPage - 1.
            ' Read as page ends, as the preview records them, pages 3 to 5 start where page 2
            ' ended, at PageMarks(2).
            If _dialogHost.PrinterSettings.MinimumPage <> _dialogHost.PrinterSettings.FromPage Then
                head_color = 1
                ReportPrinter.CurrentIndex = ReportPrinter.PageMarks(_dialogHost.PrinterSettings.FromPage - 1)
                _documentHost.PrinterSettings = _dialogHost.PrinterSettings
            End If
            ' A ToPage below the last page cuts the job at the mark at index ToPage. For pages 2
            ' to 4 of 6, the job stops at PageMarks(4), the end of page 4.
            If _dialogHost.PrinterSettings.MaximumPage <> _dialogHost.PrinterSettings.ToPage Then
                head_color = 1
                _documentHost.PrinterSettings = _dialogHost.PrinterSettings
                ReportPrinter.LineCount = ReportPrinter.PageMarks(_dialogHost.PrinterSettings.ToPage)
            End If
            ' PrintDocument.Print returns only after the page events have run for the whole job,
            ' so the lines are cleared and the objects disposed after printing, not during it.
            _documentHost.Print()
            Me.Close()
            ReportPrinter.ClearLines()
            head_color = 0
            ' After a print everything the job used is disposed, so showing a preview again needs
            ' a new form, whose Load supplies fresh hosts.
            _dialogHost.Dispose()
            _previewHost.Close()
            _previewHost.Dispose()
            _documentHost.Dispose()
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    'プリントダイアログで用紙選択用メソッド
    Private Sub PaperSizeSelector_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaperSizeSelector.SelectedIndexChanged
        ApplySelectedPaperSize()
    End Sub

    ''' <summary>
    ''' The selector lists the printer's paper sizes in their order; the chosen one becomes the
    ''' document's paper and the pages are built again on it.
    ''' </summary>
    Private Sub ApplySelectedPaperSize()
        ' The document takes the PaperSize object itself rather than a copy of its size, which
        ' keeps its paper one of the printer's own sizes for the name match in
        ' printing_set_printers.
        _documentHost.DefaultPageSettings.PaperSize = _documentHost.PrinterSettings.PaperSizes(PaperSizeSelector.SelectedIndex)
        BuildReport()
    End Sub

    ''' <summary>
    ''' Lays out the list for _paperCode 6. It draws a two-row header over column lines at x 20, 30,
    ''' 75, 110, 130, 150, 170 and 190, then one row 5 high per ItemTable item until the first blank
    ''' name. fX places the page label, and fY is the limit that a row's offset plus 45 must stay
    ''' below.
    ''' </summary>
    Private Sub reportA4(ByVal fX As Single, ByVal fY As Single)

        ' mi_count1 is the offset below y 45 of the row being placed, and mi_count2 is how far the
        ' column lines reach. Both step by 5 and restart together at a break, so they stay equal.
        Dim mi_count1 As Integer = 0   '項目間カウント数
        Dim mi_count2 As Integer = 0   '項目間カウント数

        '以下の外枠イメージ追記
        ReportPrinter.AppendRectangleCommand(20, 35, 190, 35, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(30, 40, 170, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(20, 45, 190, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(20, 35, 20, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(30, 35, 30, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(75, 40, 75, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(110, 35, 110, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(130, 40, 130, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(150, 40, 150, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(170, 35, 170, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(190, 35, 190, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
        ReportPrinter.AppendLabelCommand(fX, 10, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt2646Len2() & _pageCounter, 2, head_color, 0)
        ' The title passes a fixed size of 8 instead of head_color, so head_color never changes
        ' it.
        ReportPrinter.AppendLabelCommand(130, 30, 70, StringTable.TitleA4Report(), 2, 8, 0)
        ReportPrinter.AppendLabelCommand(22, 40, 50, StringTable.TextAt6122Len4(), 3, head_color, 0)
        ReportPrinter.AppendLabelCommand(70, 40, 20, StringTable.DecodeTextAt3208Len4(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(140, 40, 20, StringTable.DecodeTextAt5496Len4(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(180, 40, 20, StringTable.DecodeTextAt9048Len8(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(180, 45, 20, StringTable.HeaderA4Col5(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(52, 45, 20, StringTable.ReadText3208Length6(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(91, 45, 20, StringTable.HeaderA4Col7(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(120, 45, 15, StringTable.DecodeTextAt394Len6(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(140, 45, 15, StringTable.DecodeTextAt8482Len10(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(160, 45, 15, StringTable.DecodeTextAt8424Len10(), 1, head_color, 0)
        mi_count1 = 5
        mi_count2 = 5
        ' UBound over dimension 2 gives the last item index of ItemTable. Each index i is one
        ' item, and its first-dimension entries 0 to 5 are that item's fields.
        For i As Integer = 0 To UBound(GridCalculator.ItemTable, 2)
            ' A blank name ends the list, so empty trailing items print nothing, and a blank first
            ' item leaves a page with only its header.
            If GridCalculator.ItemTable(0, i) = "" Then
                Exit For
            End If
            ' On A4 portrait fY is about 279.9, so rows go at offsets 5 through 230 (275 < 279.9).
            ' The 47th item, at offset 235, goes to a new page, which gives 46 rows a page.
            If mi_count1 + 45 < fY Then
                ReportPrinter.AppendRectangleCommand(20, 45 + mi_count1, 190, 45 + mi_count1, 1.0!, 0, StringTable.TextAt614Len2())
                ' CStr(i + 1) numbers the items from 1 and is right-aligned on x 30, the line
                ' between the number and name columns. The last three fields likewise end on the
                ' lines at 150, 170 and 190.
                ReportPrinter.AppendLabelCommand(30, 45 + mi_count1, 10, CStr(i + 1), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(30, 45 + mi_count1, 45, GridCalculator.ItemTable(0, i), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(75, 45 + mi_count1, 35, GridCalculator.ItemTable(1, i), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(110, 45 + mi_count1, 20, GridCalculator.ItemTable(2, i), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(150, 45 + mi_count1, 20, GridCalculator.ItemTable(3, i), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(170, 45 + mi_count1, 20, GridCalculator.ItemTable(4, i), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(190, 45 + mi_count1, 20, GridCalculator.ItemTable(5, i), 2, head_color, 0)

                ' mi_count1 moves on before the column lines and mi_count2 only after them, so
                ' this row's lines end at 45 + mi_count2, the same y as its rule: 50 for the first
                ' row, 55 for the second.
                mi_count1 = mi_count1 + 5
                ' Column lines are appended again for every row, each set one row longer than the
                ' one before. The page's lines therefore end at its last row, whether the list
                ' ends there or breaks.
                ReportPrinter.AppendRectangleCommand(20, 35, 20, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(30, 35, 30, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(75, 40, 75, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(110, 40, 110, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(130, 40, 130, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(150, 40, 150, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(170, 35, 170, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(190, 35, 190, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                mi_count2 = mi_count2 + 5
            Else
                ' Page break: numbering moves on, a page flag with the document's current paper
                ' and orientation is appended, the offsets restart at 5, and the whole header is
                ' appended again for the new page.
                _pageNumber = _pageNumber + 1
                If _skipPageCount = False Then
                    _pageCounter = _pageCounter + 1
                End If
                ReportPrinter.AppendFlagCommand(True, _documentHost.DefaultPageSettings.PaperSize.PaperName, CInt(_documentHost.DefaultPageSettings.Landscape))
                mi_count2 = 5
                mi_count1 = 5
                ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
                ReportPrinter.AppendLabelCommand(fX, 10, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt2646Len2() & _pageCounter, 2, head_color, 0)
                ReportPrinter.AppendRectangleCommand(20, 35, 190, 35, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(30, 40, 170, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(20, 45, 190, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(20, 35, 20, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(30, 35, 30, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(75, 40, 75, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(110, 35, 110, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(130, 40, 130, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(150, 40, 150, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(170, 35, 170, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(190, 35, 190, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
                ReportPrinter.AppendLabelCommand(fX, 10, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt2646Len2() & _pageCounter, 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(130, 30, 70, StringTable.TitleA4Report(), 2, 8, 0)
                ReportPrinter.AppendLabelCommand(22, 40, 50, StringTable.TextAt6122Len4(), 3, head_color, 0)
                ReportPrinter.AppendLabelCommand(70, 40, 20, StringTable.DecodeTextAt3208Len4(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(140, 40, 20, StringTable.DecodeTextAt5496Len4(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(180, 40, 20, StringTable.DecodeTextAt9048Len8(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(180, 45, 20, StringTable.HeaderA4Col5(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(52, 45, 20, StringTable.ReadText3208Length6(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(91, 45, 20, StringTable.HeaderA4Col7(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(120, 45, 15, StringTable.DecodeTextAt394Len6(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(140, 45, 15, StringTable.DecodeTextAt8482Len10(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(160, 45, 15, StringTable.DecodeTextAt8424Len10(), 1, head_color, 0)
                ' Stepping i back makes Next return to the same item, which the new page places at
                ' offset 5. Without this, the item that did not fit would be skipped.
                i = i - 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Lays out the list for _paperCode 2. It draws a single header row between y 35 and 40 over
    ''' lines at 30, 45, 100, 130 and 160, then rows showing the item number, the name and ItemTable
    ''' fields 1 and 2, right-aligned on the lines at 130 and 160.
    ''' </summary>
    Private Sub reportB4(ByVal fX As Single, ByVal fY As Single)

        Dim mi_count1 As Integer = 0   '項目間カウント数
        Dim mi_count2 As Integer = 0   '項目間カウント数

        '以下の外枠イメージ追記
        ReportPrinter.AppendRectangleCommand(30, 35, 160, 35, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(30, 40, 160, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(30, 35, 30, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(45, 35, 45, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(100, 35, 100, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(130, 35, 130, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(160, 35, 160, 40, 1.0!, 0, StringTable.TextAt614Len2())

        ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
        ReportPrinter.AppendLabelCommand(fX, 10, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt2646Len2() & _pageCounter, 2, head_color, 0)

        ReportPrinter.AppendLabelCommand(130, 30, 70, StringTable.TitleB4Report(), 2, 8, 0)
        ReportPrinter.AppendLabelCommand(37, 40, 15, StringTable.TextAt6122Len4(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(65, 40, 20, StringTable.DecodeTextAt2798Len6(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(115, 40, 30, StringTable.HeaderColumnQty1(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(145, 40, 30, StringTable.HeaderColumnQty2(), 1, head_color, 0)

        mi_count1 = 5
        mi_count2 = 5
        For i As Integer = 0 To UBound(GridCalculator.ItemTable, 2)
            If GridCalculator.ItemTable(0, i) = "" Then
                Exit For
            End If
            ' Rows hang from y 40 here, while the fit test still adds 45 as in reportA4. On A4
            ' portrait the last row's rule is at y 270 (offset 230), and 46 rows still fit a page.
            If mi_count1 + 45 < fY Then
                ' mi_count1 and mi_count2 are equal at this point, so both ends share one y and
                ' this is the horizontal rule under the row.
                ReportPrinter.AppendRectangleCommand(30, 40 + mi_count1, 160, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendLabelCommand(45, 40 + mi_count1, 10, CStr(i + 1), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(45, 40 + mi_count1, 50, GridCalculator.ItemTable(0, i), 0, head_color, 0)

                ReportPrinter.AppendLabelCommand(130, 40 + mi_count1, 30, GridCalculator.ItemTable(1, i), 2, head_color, 0)

                ReportPrinter.AppendLabelCommand(160, 40 + mi_count1, 30, GridCalculator.ItemTable(2, i), 2, head_color, 0)

                mi_count1 = mi_count1 + 5
                ' These column lines start at 35 and so also form the header's cells. That is why
                ' the page break below appends only the two header rules.
                ReportPrinter.AppendRectangleCommand(30, 35, 30, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(45, 35, 45, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(100, 35, 100, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(130, 35, 130, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(160, 35, 160, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                mi_count2 = mi_count2 + 5
            Else
                _pageNumber = _pageNumber + 1
                If _skipPageCount = False Then
                    _pageCounter = _pageCounter + 1
                End If

                ReportPrinter.AppendFlagCommand(True, _documentHost.DefaultPageSettings.PaperSize.PaperName, CInt(_documentHost.DefaultPageSettings.Landscape))
                mi_count2 = 5
                mi_count1 = 5

                ' Only the header rules are appended again. The first row placed on the new page
                ' draws the column lines from 35 down, and a break only happens when such a row is
                ' waiting to be placed.
                ReportPrinter.AppendRectangleCommand(30, 35, 160, 35, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(30, 40, 160, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())

                ReportPrinter.AppendLabelCommand(fX, 10, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt2646Len2() & _pageCounter, 2, head_color, 0)

                ReportPrinter.AppendLabelCommand(130, 30, 70, StringTable.TitleB4Report(), 2, 8, 0)
                ReportPrinter.AppendLabelCommand(37, 40, 15, StringTable.TextAt6122Len4(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(65, 40, 20, StringTable.DecodeTextAt2798Len6(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(115, 40, 30, StringTable.HeaderColumnQty1(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(145, 40, 30, StringTable.HeaderColumnQty2(), 1, head_color, 0)

                '元に戻す
                i = i - 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same header-and-rows layout as reportA4 with columns at 15, 25, 82, 100, 120, 145, 170 and
    ''' 190. The title depends on MainForm._debugMode: the debug title is placed at x 75 and the
    ''' normal one at 85, both at size 5 with alignment 0.
    ''' </summary>
    Private Sub reportA3(ByVal fX As Single, ByVal fY As Single)

        Dim mi_count1 As Integer = 0   '項目間カウント数
        Dim mi_count2 As Integer = 0   '項目間カウント数

        '以下の外枠イメージ追記
        ReportPrinter.AppendRectangleCommand(15, 35, 190, 35, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(25, 40, 170, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(15, 45, 190, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(15, 35, 15, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(25, 35, 25, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(82, 40, 82, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(100, 35, 100, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(120, 40, 120, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(145, 40, 145, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(170, 35, 170, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(190, 35, 190, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
        ReportPrinter.AppendLabelCommand(fX, 10, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt2646Len2() & _pageCounter, 2, head_color, 0)
        If MainForm._debugMode Then
            ReportPrinter.AppendLabelCommand(75, 30, 70, StringTable.TitleStockDebug(), 0, 5, 0)
        Else
            ReportPrinter.AppendLabelCommand(85, 30, 70, StringTable.TextAt188Len16(), 0, 5, 0)
        End If
        ReportPrinter.AppendLabelCommand(17, 40, 0, StringTable.TextAt6122Len4(), 3, head_color, 0)
        ' The two group headings sit at y 36 over the upper header cells, while the labels at y 45
        ' name the lower cells beneath them.
        ReportPrinter.AppendLabelCommand(65, 36, 0, StringTable.TextAt2556Len6(), 7, head_color, 0)
        ReportPrinter.AppendLabelCommand(135, 36, 0, StringTable.TextAt7042Len10(), 7, head_color, 0)
        ReportPrinter.AppendLabelCommand(173, 40, 0, StringTable.TextAt4148Len8(), 3, head_color, 0)
        ReportPrinter.AppendLabelCommand(45, 45, 0, StringTable.TextAt3816Len12(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(84, 45, 0, StringTable.TextAt6794Len12(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(108, 45, 0, StringTable.TextAt408Len2(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(123, 45, 0, StringTable.TextAt9614Len20(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(148, 45, 0, StringTable.TextAt6380Len20(), 0, head_color, 0)

        mi_count1 = 5
        mi_count2 = 5
        For i As Integer = 0 To UBound(GridCalculator.ItemTable, 2)
            If GridCalculator.ItemTable(0, i) = "" Then
                Exit For
            End If
            ' Same fit test as reportA4: on A4 portrait, offsets 5 through 230 and 46 rows a page.
            If mi_count1 + 45 < fY Then
                ReportPrinter.AppendRectangleCommand(15, 45 + mi_count1, 190, 45 + mi_count1, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendLabelCommand(24, 45 + mi_count1, 10, CStr(i + 1), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(26, 45 + mi_count1, 45, GridCalculator.ItemTable(0, i), 0, head_color, 0)

                ' ItemTable field 1 ends on x 99, one inside the line at 100. Field 2 is placed at
                ' 110 with alignment 1, the middle of the 100–120 cell.
                ReportPrinter.AppendLabelCommand(99, 45 + mi_count1, 35, GridCalculator.ItemTable(1, i), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(110, 45 + mi_count1, 20, GridCalculator.ItemTable(2, i), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(144, 45 + mi_count1, 20, GridCalculator.ItemTable(3, i), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(169, 45 + mi_count1, 20, GridCalculator.ItemTable(4, i), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(189, 45 + mi_count1, 20, GridCalculator.ItemTable(5, i), 2, head_color, 0)

                mi_count1 = mi_count1 + 5
                ReportPrinter.AppendRectangleCommand(15, 35, 15, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(25, 35, 25, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(82, 40, 82, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ' Inside the rows the line at 100 starts at 40, while the header draws it from 35
                ' to 45, so the header's own segment covers the top part.
                ReportPrinter.AppendRectangleCommand(100, 40, 100, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(120, 40, 120, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(145, 40, 145, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(170, 35, 170, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(190, 35, 190, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())

                mi_count2 = mi_count2 + 5
            Else
                _pageNumber = _pageNumber + 1
                If _skipPageCount = False Then
                    _pageCounter = _pageCounter + 1
                End If

                ReportPrinter.AppendFlagCommand(True, _documentHost.DefaultPageSettings.PaperSize.PaperName, CInt(_documentHost.DefaultPageSettings.Landscape))
                mi_count2 = 5
                mi_count1 = 5

                ReportPrinter.AppendRectangleCommand(15, 35, 190, 35, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(25, 40, 170, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(15, 45, 190, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(15, 35, 15, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(25, 35, 25, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(82, 40, 82, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(100, 35, 100, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(120, 40, 120, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(145, 40, 145, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(170, 35, 170, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(190, 35, 190, 45, 1.0!, 0, StringTable.TextAt614Len2())

                'ヘッダの印字
                ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
                ReportPrinter.AppendLabelCommand(fX, 10, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt2646Len2() & _pageCounter, 2, head_color, 0)
                If MainForm._debugMode Then
                    ReportPrinter.AppendLabelCommand(75, 30, 70, StringTable.TitleStockDebug(), 0, 5, 0)
                Else
                    ReportPrinter.AppendLabelCommand(85, 30, 70, StringTable.TextAt188Len16(), 0, 5, 0)
                End If
                ReportPrinter.AppendLabelCommand(17, 40, 0, StringTable.TextAt6122Len4(), 3, head_color, 0)
                ReportPrinter.AppendLabelCommand(65, 36, 0, StringTable.TextAt2556Len6(), 7, head_color, 0)
                ReportPrinter.AppendLabelCommand(135, 36, 0, StringTable.TextAt7042Len10(), 7, head_color, 0)
                ReportPrinter.AppendLabelCommand(173, 40, 0, StringTable.TextAt4148Len8(), 3, head_color, 0)
                ReportPrinter.AppendLabelCommand(45, 45, 0, StringTable.TextAt3816Len12(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(84, 45, 0, StringTable.TextAt6794Len12(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(108, 45, 0, StringTable.TextAt408Len2(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(123, 45, 0, StringTable.TextAt9614Len20(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(148, 45, 0, StringTable.TextAt6380Len20(), 0, head_color, 0)
                ' As in reportA4, the item that did not fit is placed first on the new page.
                i = i - 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Lays out the list for _paperCode 4. It draws one header row between 35 and 40 over lines at
    ''' 30, 45, 110, 140, 165 and 185 and a title chosen by MainForm._debugMode. Rows show the
    ''' number, the name and ItemTable fields 1 to 3.
    ''' </summary>
    Private Sub report_8(ByVal fX As Single, ByVal fY As Single)

        Dim mi_count1 As Integer = 0   '項目間カウント数
        Dim mi_count2 As Integer = 0   '項目間カウント数

        '以下の外枠イメージ追記
        ReportPrinter.AppendRectangleCommand(30, 35, 185, 35, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(30, 40, 185, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(30, 35, 30, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(45, 35, 45, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(110, 35, 110, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(140, 35, 140, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(165, 35, 165, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(185, 35, 185, 40, 1.0!, 0, StringTable.TextAt614Len2())

        ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
        ReportPrinter.AppendLabelCommand(fX, 10, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt2646Len2() & _pageCounter, 2, head_color, 0)
        If MainForm._debugMode Then
            ReportPrinter.AppendLabelCommand(75, 30, 70, StringTable.TitleUsageDebug(), 0, 5, 0)
        Else
            ReportPrinter.AppendLabelCommand(85, 30, 70, StringTable.TextAt2522Len16(), 0, 5, 0)
        End If
        ReportPrinter.AppendLabelCommand(34, 40, 0, StringTable.TextAt6122Len4(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(65, 40, 0, StringTable.HeaderDescription(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(115, 40, 0, StringTable.ReadText5496Length10(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(145, 40, 0, StringTable.TextAt5378Len12(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(167, 40, 0, StringTable.TextAt5200Len8(), 0, head_color, 0)

        mi_count1 = 5
        mi_count2 = 5
        For i As Integer = 0 To UBound(GridCalculator.ItemTable, 2)
            If GridCalculator.ItemTable(0, i) = "" Then
                Exit For
            End If
            If mi_count1 + 45 < fY Then
                ' The rule is appended before mi_count2 grows, so it falls at 40 + offset, the
                ' same y the row's labels use and the column lines reach.
                ReportPrinter.AppendRectangleCommand(30, 40 + mi_count2, 185, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendLabelCommand(44, 40 + mi_count1, 10, CStr(i + 1), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(46, 40 + mi_count1, 50, GridCalculator.ItemTable(0, i), 0, head_color, 0)

                ' Field 1 is placed at 125 with alignment 1, the middle of the 110–140 cell.
                ' Fields 2 and 3 end one inside the lines at 165 and 185.
                ReportPrinter.AppendLabelCommand(125, 40 + mi_count1, 30, GridCalculator.ItemTable(1, i), 1, head_color, 0)

                ReportPrinter.AppendLabelCommand(164, 40 + mi_count1, 30, GridCalculator.ItemTable(2, i), 2, head_color, 0)

                ReportPrinter.AppendLabelCommand(184, 40 + mi_count1, 30, GridCalculator.ItemTable(3, i), 2, head_color, 0)

                mi_count1 = mi_count1 + 5
                ' These column lines start at 40, the header's bottom. The header's short segments
                ' between 35 and 40 come from the block at the top and its copy at each break,
                ' unlike reportB4, where the rows supply them.
                ReportPrinter.AppendRectangleCommand(30, 40, 30, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(45, 40, 45, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(110, 40, 110, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(140, 40, 140, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(165, 40, 165, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(185, 40, 185, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                mi_count2 = mi_count2 + 5
            Else
                _pageNumber = _pageNumber + 1
                If _skipPageCount = False Then
                    _pageCounter = _pageCounter + 1
                End If

                ReportPrinter.AppendFlagCommand(True, _documentHost.DefaultPageSettings.PaperSize.PaperName, CInt(_documentHost.DefaultPageSettings.Landscape))
                mi_count2 = 5
                mi_count1 = 5

                ReportPrinter.AppendRectangleCommand(30, 35, 185, 35, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(30, 40, 185, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(30, 35, 30, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(45, 35, 45, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(110, 35, 110, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(140, 35, 140, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(165, 35, 165, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(185, 35, 185, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())

                ReportPrinter.AppendLabelCommand(fX, 10, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt2646Len2() & _pageCounter, 2, head_color, 0)

                If MainForm._debugMode Then
                    ReportPrinter.AppendLabelCommand(75, 30, 70, StringTable.TitleUsageDebug(), 0, 5, 0)
                Else
                    ReportPrinter.AppendLabelCommand(85, 30, 70, StringTable.TextAt2522Len16(), 0, 5, 0)
                End If
                ReportPrinter.AppendLabelCommand(34, 40, 0, StringTable.TextAt6122Len4(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(65, 40, 0, StringTable.HeaderDescription(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(115, 40, 0, StringTable.ReadText5496Length10(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(145, 40, 0, StringTable.TextAt5378Len12(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(167, 40, 0, StringTable.TextAt5200Len8(), 0, head_color, 0)
                '元に戻す
                i = i - 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Lays out the list for _paperCode 5. It uses the two-row header style of reportA4 with lines
    ''' at 20, 30, 90, 120, 145, 170 and 190 and a title chosen by MainForm._debugMode. Rows show
    ''' the number, the name and ItemTable fields 1 to 4.
    ''' </summary>
    Private Sub report_9(ByVal fX As Single, ByVal fY As Single)

        '以下の外枠イメージ追記
        ReportPrinter.AppendRectangleCommand(20, 35, 190, 35, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(30, 40, 170, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(20, 45, 190, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(20, 35, 20, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(30, 35, 30, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(90, 40, 90, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(120, 35, 120, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(145, 40, 145, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(170, 35, 170, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(190, 35, 190, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
        ReportPrinter.AppendLabelCommand(fX, 10, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt2646Len2() & _pageCounter, 2, head_color, 0)
        If MainForm._debugMode Then
            ReportPrinter.AppendLabelCommand(75, 30, 70, StringTable.TitleRequirementDebug(), 0, 5, 0)
        Else
            ReportPrinter.AppendLabelCommand(85, 30, 70, StringTable.TitleRequirement(), 0, 5, 0)
        End If
        ReportPrinter.AppendLabelCommand(21, 40, 0, StringTable.TextAt6122Len4(), 3, head_color, 0)
        ReportPrinter.AppendLabelCommand(75, 40, 0, StringTable.TextAt4460Len6(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(145, 40, 0, StringTable.HeaderColumnCode(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(173, 40, 0, StringTable.TextAt4574Len8(), 3, head_color, 0)
        ReportPrinter.AppendLabelCommand(60, 45, 0, StringTable.TextAt4460Len12(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(105, 45, 0, StringTable.ReadText5496Length10(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(132, 45, 0, StringTable.TextAt4370Len16(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(157, 45, 0, StringTable.TextAt4212Len16(), 1, head_color, 0)

        ' Both counters start at 5, the first row's offset, as in the other lists.
        Dim mi_count1 As Integer = 5   '項目間カウント数
        Dim mi_count2 As Integer = 5   '項目間カウント数
        For i As Integer = 0 To UBound(GridCalculator.ItemTable, 2)
            If GridCalculator.ItemTable(0, i) = "" Then
                Exit For
            End If
            ' Same fit test as reportA4: offsets 5 through 230 on A4 portrait, 46 rows a page.
            If mi_count1 + 45 < fY Then
                ReportPrinter.AppendRectangleCommand(20, 45 + mi_count1, 190, 45 + mi_count1, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendLabelCommand(29, 45 + mi_count1, 10, CStr(i + 1), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(31, 45 + mi_count1, 59, GridCalculator.ItemTable(0, i), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(105, 45 + mi_count1, 29, GridCalculator.ItemTable(1, i), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(144, 45 + mi_count1, 24, GridCalculator.ItemTable(2, i), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(169, 45 + mi_count1, 24, GridCalculator.ItemTable(3, i), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(189, 45 + mi_count1, 20, GridCalculator.ItemTable(4, i), 2, head_color, 0)
                mi_count1 = mi_count1 + 5
                ReportPrinter.AppendRectangleCommand(20, 35, 20, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(30, 35, 30, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(90, 40, 90, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(120, 40, 120, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(145, 40, 145, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ' Inside the rows the line at 170 starts at 40, although the header runs it from
                ' 35 to 45, so the two overlap between 40 and 45.
                ReportPrinter.AppendRectangleCommand(170, 40, 170, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(190, 35, 190, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                mi_count2 = mi_count2 + 5
            Else
                _pageNumber = _pageNumber + 1
                If _skipPageCount = False Then
                    _pageCounter = _pageCounter + 1
                End If

                ReportPrinter.AppendFlagCommand(True, _documentHost.DefaultPageSettings.PaperSize.PaperName, CInt(_documentHost.DefaultPageSettings.Landscape))
                mi_count2 = 5
                mi_count1 = 5
                ReportPrinter.AppendRectangleCommand(20, 35, 190, 35, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(30, 40, 170, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(20, 45, 190, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(20, 35, 20, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(30, 35, 30, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(90, 40, 90, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(120, 35, 120, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(145, 40, 145, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(170, 35, 170, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(190, 35, 190, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
                ReportPrinter.AppendLabelCommand(fX, 10, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt2646Len2() & _pageCounter, 2, head_color, 0)
                If MainForm._debugMode Then
                    ReportPrinter.AppendLabelCommand(75, 30, 70, StringTable.TitleRequirementDebug(), 0, 5, 0)
                Else
                    ReportPrinter.AppendLabelCommand(85, 30, 70, StringTable.TitleRequirement(), 0, 5, 0)
                End If
                ReportPrinter.AppendLabelCommand(21, 40, 0, StringTable.TextAt6122Len4(), 3, head_color, 0)
                ReportPrinter.AppendLabelCommand(75, 40, 0, StringTable.TextAt4460Len6(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(145, 40, 0, StringTable.HeaderColumnCode(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(173, 40, 0, StringTable.TextAt4574Len8(), 3, head_color, 0)
                ReportPrinter.AppendLabelCommand(60, 45, 0, StringTable.TextAt4460Len12(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(105, 45, 0, StringTable.ReadText5496Length10(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(132, 45, 0, StringTable.TextAt4370Len16(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(157, 45, 0, StringTable.TextAt4212Len16(), 1, head_color, 0)
                i = i - 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Lays out a list with one header row between 35 and 40 over eight lines from x 20 to 190 and
    ''' a title right-aligned to end at x 130. Rows show the item number and ItemTable fields 0 to
    ''' 5, the first three left-aligned from their lines and the last three ending on theirs.
    ''' </summary>
    Private Sub report_10(ByVal fX As Single, ByVal fY As Single)

        '以下の外枠イメージ追記
        ReportPrinter.AppendRectangleCommand(20, 35, 190, 35, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(20, 40, 190, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(20, 35, 20, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(30, 35, 30, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(60, 35, 60, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(95, 35, 95, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(125, 35, 125, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(145, 35, 145, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(165, 35, 165, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(190, 35, 190, 40, 1.0!, 0, StringTable.TextAt614Len2())

        ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
        ReportPrinter.AppendLabelCommand(fX, 10, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt2646Len2() & _pageCounter, 2, head_color, 0)
        ReportPrinter.AppendLabelCommand(130, 30, 70, StringTable.TitleOrderPoint(), 2, 5, 0)
        ReportPrinter.AppendLabelCommand(21, 40, 10, StringTable.TextAt6122Len4(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(45, 40, 30, StringTable.ReadText3960Length10(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(77, 40, 35, StringTable.ReadText3208Length6(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(110, 40, 30, StringTable.ReadText5496Length10(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(135, 40, 20, StringTable.HeaderColumnQty1(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(155, 40, 20, StringTable.HeaderColumnQty2(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(177, 40, 25, StringTable.HeaderColumnQty3(), 1, head_color, 0)

        Dim mi_count1 As Integer = 5   '項目間カウント数
        Dim mi_count2 As Integer = 5   '項目間カウント数

        For i As Integer = 0 To UBound(GridCalculator.ItemTable, 2)
            If GridCalculator.ItemTable(0, i) = "" Then
                Exit For
            End If
            If mi_count1 + 45 < fY Then
                ' The rule under each row uses mi_count2 before it grows, placing it at 40 +
                ' offset, the same y as the row's labels.
                ReportPrinter.AppendRectangleCommand(20, 40 + mi_count2, 190, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendLabelCommand(30, 40 + mi_count1, 10, CStr(i + 1), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(30, 40 + mi_count1, 29, GridCalculator.ItemTable(0, i), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(60, 40 + mi_count1, 34, GridCalculator.ItemTable(1, i), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(95, 40 + mi_count1, 29, GridCalculator.ItemTable(2, i), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(145, 40 + mi_count1, 19, GridCalculator.ItemTable(3, i), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(165, 40 + mi_count1, 19, GridCalculator.ItemTable(4, i), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(190, 40 + mi_count1, 24, GridCalculator.ItemTable(5, i), 2, head_color, 0)
                mi_count1 = mi_count1 + 5
                ' Column lines run from 40. The header's segments between 35 and 40 come only from
                ' the header block, which each break appends again in full.
                ReportPrinter.AppendRectangleCommand(20, 40, 20, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(30, 40, 30, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(60, 40, 60, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(95, 40, 95, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(125, 40, 125, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(145, 40, 145, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(165, 40, 165, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(190, 40, 190, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                mi_count2 = mi_count2 + 5
            Else
                _pageNumber = _pageNumber + 1
                If _skipPageCount = False Then
                    _pageCounter = _pageCounter + 1
                End If

                ReportPrinter.AppendFlagCommand(True, _documentHost.DefaultPageSettings.PaperSize.PaperName, CInt(_documentHost.DefaultPageSettings.Landscape))
                mi_count2 = 5
                mi_count1 = 5

                ReportPrinter.AppendRectangleCommand(20, 35, 190, 35, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(20, 40, 190, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(20, 35, 20, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(30, 35, 30, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(60, 35, 60, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(95, 35, 95, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(125, 35, 125, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(145, 35, 145, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(165, 35, 165, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(190, 35, 190, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())

                ReportPrinter.AppendLabelCommand(fX, 10, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt2646Len2() & _pageCounter, 2, head_color, 0)

                ReportPrinter.AppendLabelCommand(130, 30, 70, StringTable.TitleOrderPoint(), 2, 5, 0)
                ReportPrinter.AppendLabelCommand(21, 40, 10, StringTable.TextAt6122Len4(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(45, 40, 30, StringTable.ReadText3960Length10(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(77, 40, 35, StringTable.ReadText3208Length6(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(110, 40, 30, StringTable.ReadText5496Length10(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(135, 40, 20, StringTable.HeaderColumnQty1(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(155, 40, 20, StringTable.HeaderColumnQty2(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(177, 40, 25, StringTable.HeaderColumnQty3(), 1, head_color, 0)
                '元に戻す
                i = i - 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds the single slip page for _paperCode 9 and 10 from the whole page size. It draws a box
    ''' from (20, 20) to (fX - 10, fY - 5), a title with a rule under it, recipient and sender
    ''' lines, a caption that depends on the code, and vs_type near the foot. On A4 portrait the box
    ''' runs to about (200.1, 291.9).
    ''' </summary>
    Private Sub reportC4(ByVal fX As Single, ByVal fY As Single)

        Dim vf_font As System.Drawing.Font
        Dim vs_name, vs_type As String   'GetReportTitleの戻り値格納用
        Dim next_row As Integer

        ' Asked for row 0; afterwards only vs_name and vs_type are read, and next_row is not used
        ' again in this method.
        GridCalculator.GetReportTitle(0, next_row, vs_name, vs_type)
        ReportPrinter.AppendRectangleCommand(20, 20, fX - 10, fY - 5, 1.0!, 0, StringTable.TextAt614Len2())

        vf_font = New Font(StringTable.FontName(), 1.0!)
        ReportPrinter.AppendRawCommand(StringTable.FontCommand())
        ' Positions are fractions of the page. On A4 portrait the title starts at x 42.0 (fX / 5)
        ' and y 99.0 (fY / 3), in a width of 146.0 (three fifths of fX plus 20).
        ReportPrinter.AppendLabelCommand(fX / 5, fY / 3, fX / 5 * 3 + 20, StringTable.TitleSlipPrefix() & vs_name, 0, 5.6, 0)
        ' Both ends share the title's y, so this is a 0.3-thick rule under the title reaching to
        ' 10 plus four fifths of fX, about 178.0 on A4.
        ReportPrinter.AppendRectangleCommand(fX / 5, fY / 3, 10 + fX / 5 * 4, fY / 3, 0.3!, 0, StringTable.TextAt614Len2())

        '宛先
        ReportPrinter.AppendLabelCommand(fX / 5 + 30, fY / 3 + 10, 30, StringTable.LabelRecipient(), 2, 4, 0)
        ' Each caption is right-aligned to fX / 5 + 30 (72.0 on A4) and its value starts at that
        ' same x, left-aligned, so caption and value meet on one line. The sender line sits 6
        ' below the recipient line.
        ReportPrinter.AppendLabelCommand(fX / 5 + 30, fY / 3 + 10, 60, GridCalculator.DeliveryInfo.ToName, 0, 4, 0)
        ReportPrinter.AppendLabelCommand(fX / 5 + 30, fY / 3 + 16, 30, StringTable.LabelSender(), 2, 4, 0)
        ReportPrinter.AppendLabelCommand(fX / 5 + 30, fY / 3 + 16, 60, GridCalculator.DeliveryInfo.FromName, 0, 4, 0)

        ' Codes 9 and 10 differ only in this caption, placed at ((fX + 10) / 2, fY / 2), about
        ' (110.0, 148.5) on A4 portrait.
        If _paperCode = 9 Then
            ReportPrinter.AppendLabelCommand((fX + 10) / 2, fY / 2, 100, StringTable.CaptionSlip9(), 1, 6.3, 0)
        ElseIf _paperCode = 10 Then
            ReportPrinter.AppendLabelCommand((fX + 10) / 2, fY / 2, 100, StringTable.CaptionSlip10(), 1, 6.3, 0)
        End If

        ' vs_type goes at seven eighths of the height, about y 259.8 on A4 portrait, at the same x
        ' as the caption.
        ReportPrinter.AppendLabelCommand((fX + 10) / 2, fY * 7 / 8, 0, vs_type, 1, 4, 0)
        '改　ページ
        ReportPrinter.AppendFlagCommand(True, _documentHost.DefaultPageSettings.PaperSize.PaperName, CInt(_documentHost.DefaultPageSettings.Landscape))
        vf_font.Dispose()
    End Sub

    ''' <summary>
    ''' Appends a list of the detail rows loaded into m_detail, on a page of its own. It raises the
    ''' page numbers and appends a page flag before drawing anything, then adds the box, title,
    ''' subtitle and a two-row header, and places rows 1 to mf_detail_count, breaking pages as the
    ''' other lists do.
    ''' </summary>
    Private Sub SCROLL_ZAIKO(ByVal fX As Single, ByVal fY As Single)

        ' Refills mf_detail_count and m_detail before anything is drawn; the loop below reads
        ' m_detail from index 1.
        GridCalculator.TableFileIO(0, mf_detail_count, m_detail, Nothing)
        _pageNumber = _pageNumber + 1
        If _skipPageCount = False Then
            _pageCounter = _pageCounter + 1
        End If
        'ページ設定
        ReportPrinter.AppendFlagCommand(True, _documentHost.DefaultPageSettings.PaperSize.PaperName, CInt(_documentHost.DefaultPageSettings.Landscape))

        ' Box from (20, 20) to (fX - 10, fY - 5). The page label ends at fX - 10, on the box's
        ' right edge, at y 19, one unit off its top line, and joins the numbers with a different
        ' string than the lists use.
        ReportPrinter.AppendRectangleCommand(20, 20, fX - 10, fY - 5, 1.0!, 0, StringTable.TextAt614Len2())

        ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
        ReportPrinter.AppendLabelCommand(fX - 10, 19, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt13044Len4() & _pageCounter, 2, head_color, 0)

        ReportPrinter.AppendLabelCommand((fX + 10) / 2, 20, 0, StringTable.TitleStockScroll(), 1, 5, 0)
        ReportPrinter.AppendLabelCommand((fX + 10) / 2, 35, 70, StringTable.SubtitleScroll(), 1, 5, 0)

        Dim mi_count1 As Integer = 0   '項目間カウント数
        Dim mi_count2 As Integer = 0   '項目間カウント数
        ReportPrinter.AppendRectangleCommand(25, 35, 185, 35, 1.0!, 0, StringTable.TextAt614Len2())
        ' Inner rules and lines use draw_thickness (0.3). The lines at 25 and 185 and the rules at
        ' 35 and 45 are appended at 1.0.
        ReportPrinter.AppendRectangleCommand(40, 40, 165, 40, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(25, 45, 185, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(25, 35, 25, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(40, 35, 40, 45, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(87, 40, 87, 45, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(105, 35, 105, 45, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(115, 40, 115, 45, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(140, 40, 140, 45, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(165, 35, 165, 45, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(185, 35, 185, 45, 1.0!, 0, StringTable.TextAt614Len2())

        ReportPrinter.AppendLabelCommand(29, 40, 0, StringTable.TextAt6122Len4(), 3, head_color, 0)
        ReportPrinter.AppendLabelCommand(65, 36, 0, StringTable.TextAt2556Len6(), 7, head_color, 0)
        ReportPrinter.AppendLabelCommand(135, 36, 0, StringTable.TextAt7042Len10(), 7, head_color, 0)
        ReportPrinter.AppendLabelCommand(54, 45, 0, StringTable.TextAt3816Len12(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(89, 45, 0, StringTable.TextAt6794Len12(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(108, 45, 0, StringTable.TextAt408Len2(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(118, 45, 0, StringTable.TextAt9614Len20(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(143, 45, 0, StringTable.TextAt6380Len20(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(168, 40, 0, StringTable.TextAt4148Len8(), 3, head_color, 0)

        '罫線差し込み
        mi_count1 = 5
        mi_count2 = 5
        For i As Integer = 1 To mf_detail_count
            ' Rows must stay 10 above fY. With fY 279.9, offsets 5 through 220 fit (265 < 269.9),
            ' which gives 45 rows a page.
            If mi_count1 + 45 < fY - 10 Then
                ' The rule under a row is heavy (1.0) when no further row fits below it on this
                ' page, or when it belongs to the last detail row; otherwise it is light. With fY
                ' 279.9 the row at offset 220 gets the heavy rule, since 269.9 < 270.
                If fY - 10 < mi_count1 + 45 + 5 Then
                    ReportPrinter.AppendRectangleCommand(25, 45 + mi_count1, 185, 45 + mi_count1, 1.0!, 0, StringTable.TextAt614Len2())
                Else
                    If i = mf_detail_count Then
                        ReportPrinter.AppendRectangleCommand(25, 45 + mi_count1, 185, 45 + mi_count1, 1.0!, 0, StringTable.TextAt614Len2())
                    Else
                        ReportPrinter.AppendRectangleCommand(25, 45 + mi_count1, 185, 45 + mi_count1, draw_thickness, 0, StringTable.TextAt614Len2())
                    End If
                End If

                ReportPrinter.AppendLabelCommand(39, 45 + mi_count1, 10, CStr(i), 2, head_color, 0)
                ' The name is trimmed of surrounding spaces; Code is passed as it is, and the
                ' numeric fields go through CStr.
                ReportPrinter.AppendLabelCommand(41, 45 + mi_count1, 45, Trim(m_detail(i).Name), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(104, 45 + mi_count1, 35, m_detail(i).Code, 2, head_color, 0)
                ' A Flag of 1 selects the first of two fixed texts for the cell at 110; any other
                ' value gets the second.
                If m_detail(i).Flag = 1 Then
                    ReportPrinter.AppendLabelCommand(110, 45 + mi_count1, 20, StringTable.TextAt406Len4(), 1, head_color, 0)
                Else
                    ReportPrinter.AppendLabelCommand(110, 45 + mi_count1, 20, StringTable.TextAt878Len2(), 1, head_color, 0)
                End If
                ReportPrinter.AppendLabelCommand(139, 45 + mi_count1, 20, CStr(m_detail(i).Value), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(164, 45 + mi_count1, 20, CStr(m_detail(i).Value2), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(184, 45 + mi_count1, 20, CStr(m_detail(i).Count), 2, head_color, 0)

                mi_count1 = mi_count1 + 5
                ReportPrinter.AppendRectangleCommand(25, 35, 25, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(40, 35, 40, 45 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(87, 40, 87, 45 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(105, 40, 105, 45 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(115, 40, 115, 45 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(140, 40, 140, 45 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(165, 35, 165, 45 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(185, 35, 185, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())

                mi_count2 = mi_count2 + 5
            Else
                ' Break as in the other lists, except that the box, the column rules, the titles
                ' and the header are all appended again, and i steps back so the row that did not
                ' fit opens the new page.
                _pageNumber = _pageNumber + 1

                If _skipPageCount = False Then
                    _pageCounter = _pageCounter + 1
                End If

                '次の頁へ
                ReportPrinter.AppendFlagCommand(True, _documentHost.DefaultPageSettings.PaperSize.PaperName, CInt(_documentHost.DefaultPageSettings.Landscape))
                mi_count2 = 5
                mi_count1 = 5
                ReportPrinter.AppendRectangleCommand(20, 20, fX - 10, fY - 5, 1.0!, 0, StringTable.TextAt614Len2())

                '項目の間を新しく行
                ReportPrinter.AppendRectangleCommand(25, 35, 185, 35, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(40, 40, 165, 40, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(25, 45, 185, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(25, 35, 25, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(40, 35, 40, 45, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(87, 40, 87, 45, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(105, 35, 105, 45, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(115, 40, 115, 45, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(140, 40, 140, 45, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(165, 35, 165, 45, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(185, 35, 185, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())

                ReportPrinter.AppendLabelCommand(fX - 10, 19, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt13044Len4() & _pageCounter, 2, head_color, 0)

                ReportPrinter.AppendLabelCommand((fX + 10) / 2, 20, 0, StringTable.TitleStockScroll(), 1, 5, 0)
                ReportPrinter.AppendLabelCommand((fX + 10) / 2, 35, 70, StringTable.SubtitleScroll(), 1, 5, 0)

                ReportPrinter.AppendLabelCommand(29, 40, 0, StringTable.TextAt6122Len4(), 3, head_color, 0)
                ReportPrinter.AppendLabelCommand(65, 36, 0, StringTable.TextAt2556Len6(), 7, head_color, 0)
                ReportPrinter.AppendLabelCommand(135, 36, 0, StringTable.TextAt7042Len10(), 7, head_color, 0)
                ReportPrinter.AppendLabelCommand(54, 45, 0, StringTable.TextAt3816Len12(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(89, 45, 0, StringTable.TextAt6794Len12(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(108, 45, 0, StringTable.TextAt408Len2(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(118, 45, 0, StringTable.TextAt9614Len20(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(143, 45, 0, StringTable.TextAt6380Len20(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(168, 40, 0, StringTable.TextAt4148Len8(), 3, head_color, 0)

                i = i - 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Appends another list of the detail rows on a page of its own. It has a one-row header over
    ''' lines at 28, 43, 108, 138, 163 and 183, and each row shows the number, name, code and two
    ''' numbers.
    ''' </summary>
    Private Sub SCROLL_SYOHI(ByVal fX As Single, ByVal fY As Single)

        ' Loads m_detail the same way as SCROLL_ZAIKO, with Nothing as the fourth argument.
        GridCalculator.TableFileIO(0, mf_detail_count, m_detail, Nothing)
        Dim mi_count1 As Integer = 0   '項目間カウント数
        Dim mi_count2 As Integer = 0   '項目間カウント数
        _pageNumber = _pageNumber + 1
        If _skipPageCount = False Then
            _pageCounter = _pageCounter + 1
        End If
        ReportPrinter.AppendFlagCommand(True, _documentHost.DefaultPageSettings.PaperSize.PaperName, CInt(_documentHost.DefaultPageSettings.Landscape))

        ReportPrinter.AppendRectangleCommand(28, 35, 183, 35, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(28, 40, 183, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(28, 35, 28, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(43, 35, 43, 40, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(108, 35, 108, 40, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(138, 35, 138, 40, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(163, 35, 163, 40, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(183, 35, 183, 40, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(20, 20, fX - 10, fY - 5, 1.0!, 0, StringTable.TextAt614Len2())

        ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
        ReportPrinter.AppendLabelCommand(fX - 10, 19, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt13044Len4() & _pageCounter, 2, head_color, 0)
        ReportPrinter.AppendLabelCommand((fX + 10) / 2, 20, 0, StringTable.TextAt18908Len16(), 1, 5, 0)
        ReportPrinter.AppendLabelCommand((fX + 10) / 2, 35, 70, StringTable.SubtitleScroll(), 1, 5, 0)

        ReportPrinter.AppendLabelCommand(33, 40, 0, StringTable.TextAt6122Len4(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(65, 40, 0, StringTable.HeaderDescription(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(115, 40, 0, StringTable.ReadText5496Length10(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(145, 40, 0, StringTable.TextAt5378Len12(), 0, head_color, 0)
        ReportPrinter.AppendLabelCommand(167, 40, 0, StringTable.TextAt5200Len8(), 0, head_color, 0)

        '罫線差し込み
        mi_count1 = 5
        mi_count2 = 5
        For i As Integer = 1 To mf_detail_count
            ' The fit test and the rule weights work as in SCROLL_ZAIKO, but rows hang from y 40,
            ' so the last row a page holds (offset 220) sits at y 260.
            If mi_count1 + 45 < fY - 10 Then
                If fY - 10 < mi_count1 + 45 + 5 Then
                    ReportPrinter.AppendRectangleCommand(28, 40 + mi_count2, 183, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                Else
                    If i = mf_detail_count Then
                        ReportPrinter.AppendRectangleCommand(28, 40 + mi_count2, 183, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                    Else
                        ReportPrinter.AppendRectangleCommand(28, 40 + mi_count2, 183, 40 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                    End If
                End If
                ReportPrinter.AppendLabelCommand(42, 40 + mi_count1, 10, CStr(i), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(44, 40 + mi_count1, 50, Trim(m_detail(i).Name), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(125, 40 + mi_count1, 30, m_detail(i).Code, 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(162, 40 + mi_count1, 30, CStr(m_detail(i).Value), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(182, 40 + mi_count1, 30, CStr(m_detail(i).Count), 2, head_color, 0)
                mi_count1 = mi_count1 + 5
                ' These column lines start at 35 and also form the header's cells. After a break
                ' only the box and the two header rules are appended again, and the first row on
                ' the new page supplies the lines.
                ReportPrinter.AppendRectangleCommand(28, 35, 28, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(43, 35, 43, 40 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(108, 35, 108, 40 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(138, 35, 138, 40 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(163, 35, 163, 40 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(183, 35, 183, 40 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                mi_count2 = mi_count2 + 5
            Else
                _pageNumber = _pageNumber + 1
                If _skipPageCount = False Then
                    _pageCounter = _pageCounter + 1
                End If

                '次の頁へ
                ReportPrinter.AppendFlagCommand(True, _documentHost.DefaultPageSettings.PaperSize.PaperName, CInt(_documentHost.DefaultPageSettings.Landscape))
                mi_count2 = 5
                mi_count1 = 5
                ReportPrinter.AppendRectangleCommand(20, 20, fX - 10, fY - 5, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(28, 35, 183, 35, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(28, 40, 183, 40, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
                ReportPrinter.AppendLabelCommand(fX - 10, 19, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt13044Len4() & _pageCounter, 2, head_color, 0)
                ReportPrinter.AppendLabelCommand((fX + 10) / 2, 20, 0, StringTable.TextAt18908Len16(), 1, 5, 0)
                ReportPrinter.AppendLabelCommand((fX + 10) / 2, 35, 70, StringTable.SubtitleScroll(), 1, 5, 0)
                ReportPrinter.AppendLabelCommand(33, 40, 0, StringTable.TextAt6122Len4(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(65, 40, 0, StringTable.HeaderDescription(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(115, 40, 0, StringTable.ReadText5496Length10(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(145, 40, 0, StringTable.TextAt5378Len12(), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(167, 40, 0, StringTable.TextAt5200Len8(), 0, head_color, 0)
                i = i - 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Works like SCROLL_ZAIKO but passes a fourth argument to TableFileIO and prints another column
    ''' set.
    ''' </summary>
    Private Sub SCROLL_SEIDO(ByVal fX As Single, ByVal fY As Single)

        ' Rows are still read from index 1 to mf_detail_count, as in the other scroll lists.
        GridCalculator.TableFileIO(0, mf_detail_count, m_detail, StringTable.TextAt13354Len8())
        Dim mi_count1 As Integer = 0   '項目間カウント数
        Dim mi_count2 As Integer = 0   '項目間カウント数
        _pageNumber = _pageNumber + 1
        If _skipPageCount = False Then
            _pageCounter = _pageCounter + 1
        End If
        ReportPrinter.AppendFlagCommand(True, _documentHost.DefaultPageSettings.PaperSize.PaperName, CInt(_documentHost.DefaultPageSettings.Landscape))

        ReportPrinter.AppendRectangleCommand(25, 35, 185, 35, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(35, 40, 170, 40, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(25, 45, 185, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(25, 35, 25, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(35, 35, 35, 45, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(90, 40, 90, 45, draw_thickness, 0, StringTable.TextAt614Len2())
        ' The half-unit lines at 122.5 and 147.5 divide the span between 90 and 170 into the lower
        ' header cells.
        ReportPrinter.AppendRectangleCommand(122.5, 35, 122.5, 45, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(147.5, 40, 147.5, 45, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(170, 35, 170, 45, draw_thickness, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(185, 35, 185, 45, 1.0!, 0, StringTable.TextAt614Len2())
        ReportPrinter.AppendRectangleCommand(20, 20, fX - 10, fY - 5, 1.0!, 0, StringTable.TextAt614Len2())

        ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
        ReportPrinter.AppendLabelCommand(fX - 10, 19, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt13044Len4() & _pageCounter, 2, head_color, 0)
        ReportPrinter.AppendLabelCommand((fX + 10) / 2, 20, 0, StringTable.TextAt18908Len16(), 1, 5, 0)
        ReportPrinter.AppendLabelCommand((fX + 10) / 2, 35, 70, StringTable.SubtitleScroll(), 1, 5, 0)

        ReportPrinter.AppendLabelCommand(26, 40, 0, StringTable.TextAt6122Len4(), 3, head_color, 0)
        ReportPrinter.AppendLabelCommand(75, 40, 20, StringTable.TextAt4460Len6(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(145, 40, 20, StringTable.HeaderColumnCode(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(171, 40, 0, StringTable.TextAt4574Len8(), 3, head_color, 0)
        ReportPrinter.AppendLabelCommand(64, 45, 50, StringTable.TextAt4460Len12(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(107, 45, 30, StringTable.ReadText5496Length10(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(135, 45, 0, StringTable.TextAt4370Len16(), 1, head_color, 0)
        ReportPrinter.AppendLabelCommand(160, 45, 0, StringTable.TextAt4212Len16(), 1, head_color, 0)

        '罫線差し込み
        mi_count1 = 5
        mi_count2 = 5
        For i As Integer = 1 To mf_detail_count
            ' Same fit test and heavy-rule choice as SCROLL_ZAIKO, with rows hanging from y 45.
            If mi_count1 + 45 < fY - 10 Then
                If fY - 10 < mi_count1 + 45 + 5 Then
                    ReportPrinter.AppendRectangleCommand(25, 45 + mi_count1, 185, 45 + mi_count1, 1.0!, 0, StringTable.TextAt614Len2())
                Else
                    If i = mf_detail_count Then
                        ReportPrinter.AppendRectangleCommand(25, 45 + mi_count1, 185, 45 + mi_count1, 1.0!, 0, StringTable.TextAt614Len2())
                    Else
                        ReportPrinter.AppendRectangleCommand(25, 45 + mi_count1, 185, 45 + mi_count1, draw_thickness, 0, StringTable.TextAt614Len2())
                    End If
                End If
                ReportPrinter.AppendLabelCommand(34, 45 + mi_count1, 10, CStr(i), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(36, 45 + mi_count1, 59, Trim(m_detail(i).Name), 0, head_color, 0)
                ReportPrinter.AppendLabelCommand(107, 45 + mi_count1, 29, m_detail(i).Code, 1, head_color, 0)
                ' Right-aligned fields end one unit left of their column line: 146.5 for the line
                ' at 147.5, 169 for 170 and 184 for 185.
                ReportPrinter.AppendLabelCommand(146.5, 45 + mi_count1, 24, CStr(m_detail(i).Value), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(169, 45 + mi_count1, 24, CStr(m_detail(i).Value2), 2, head_color, 0)
                ReportPrinter.AppendLabelCommand(184, 45 + mi_count1, 20, CStr(m_detail(i).Count), 2, head_color, 0)
                mi_count1 = mi_count1 + 5
                ReportPrinter.AppendRectangleCommand(25, 35, 25, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(35, 35, 35, 45 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(90, 40, 90, 45 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(122.5, 40, 122.5, 45 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(147.5, 40, 147.5, 45 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(170, 40, 170, 45 + mi_count2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(185, 35, 185, 45 + mi_count2, 1.0!, 0, StringTable.TextAt614Len2())
                mi_count2 = mi_count2 + 5
            Else
                _pageNumber = _pageNumber + 1
                If _skipPageCount = False Then
                    _pageCounter = _pageCounter + 1
                End If

                '次の頁へ
                ReportPrinter.AppendFlagCommand(True, _documentHost.DefaultPageSettings.PaperSize.PaperName, CInt(_documentHost.DefaultPageSettings.Landscape))
                mi_count2 = 5
                mi_count1 = 5
                ReportPrinter.AppendRectangleCommand(25, 35, 185, 35, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(35, 40, 170, 40, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(25, 45, 185, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(25, 35, 25, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(35, 35, 35, 45, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(90, 40, 90, 45, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(122.5, 35, 122.5, 45, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(147.5, 40, 147.5, 45, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(170, 35, 170, 45, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(185, 35, 185, 45, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRectangleCommand(20, 20, fX - 10, fY - 5, 1.0!, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendRawCommand(StringTable.TextAt218Len10())
                ReportPrinter.AppendLabelCommand(fX - 10, 19, 0, StringTable.TextAt9462Len8() & _pageNumber & StringTable.TextAt13044Len4() & _pageCounter, 2, head_color, 0)
                ReportPrinter.AppendLabelCommand((fX + 10) / 2, 20, 0, StringTable.TextAt18908Len16(), 1, 5, 0)
                ReportPrinter.AppendLabelCommand((fX + 10) / 2, 35, 70, StringTable.SubtitleScroll(), 1, 5, 0)
                ReportPrinter.AppendLabelCommand(26, 40, 0, StringTable.TextAt6122Len4(), 3, head_color, 0)
                ReportPrinter.AppendLabelCommand(75, 40, 20, StringTable.TextAt4460Len6(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(145, 40, 20, StringTable.HeaderColumnCode(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(171, 40, 0, StringTable.TextAt4574Len8(), 3, head_color, 0)
                ReportPrinter.AppendLabelCommand(64, 45, 50, StringTable.TextAt4460Len12(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(107, 45, 30, StringTable.ReadText5496Length10(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(135, 45, 0, StringTable.TextAt4370Len16(), 1, head_color, 0)
                ReportPrinter.AppendLabelCommand(160, 45, 0, StringTable.TextAt4212Len16(), 1, head_color, 0)
                i = i - 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Draws parts in a row or column to scale. part_ids(1 to part_count) name parts whose sizes
    ''' sit in widths and heights at the part's absolute id. Each part is placed after the previous
    ''' one along x (stack_dir 1) or along y (stack_dir -1). Layout positions are multiplied by
    ''' scale and shifted by offset_x and offset_y to reach the page. The first part also draws a
    ''' limit line, parts listed in marks get a number, and origin_x or origin_y moves past the
    ''' first part so the next call starts a new row or column.
    ''' </summary>
    Private Sub DrawLayout(ByVal part_count As Integer, ByVal direction As Integer, ByRef origin_x As Single, ByRef origin_y As Single, ByVal stack_dir As Integer, ByVal rotate_mode As Integer, ByVal part_ids() As Integer, ByVal widths() As Single, ByVal heights() As Single, ByVal limit_x As Single, ByVal limit_y As Single, ByVal mark_count As Integer, ByVal marks() As Integer, ByVal scale As Single, ByVal offset_x As Single, ByVal offset_y As Single)
        ' With no parts no commands are appended, and origin_x and origin_y are left untouched.
        If part_count = 0 Then
            Exit Sub
        End If
        Dim new_x, new_y As Single
        Dim orientation As String
        Dim alt_x, alt_y, cx, cy, sx2, sy2 As Single
        Dim layer_flag As Integer
        Dim sx1, sy1, part_w, part_h As Single
        Dim shape_kind As Integer
        Dim end_x, end_y, base_x, base_y As Single
        Dim mark_found, step_x, step_y, part_no, mark_no As Integer
        Dim next_x, next_y As Single
        Dim part_index As Integer
        Dim radius, mid_x, mid_y As Single
        ' next_x/next_y is where the next ordinary part goes. alt_x/alt_y, set after each part, is
        ' the spot across the stacking direction from that part.
        base_x = origin_x
        next_x = base_x
        base_y = origin_y
        next_y = base_y
        layer_flag = 0
        Dim label_x, box_w, px1, px2, box_h, label_y, py1, py2 As Single
        For part_no = 1 To part_count
            ' stack_dir picks the step: 1 moves along x and -1 along y. Any other value leaves
            ' both steps at 0, so every part lands at the origin.
            If stack_dir = 1 Then
                step_x = 1
                step_y = 0
            End If
            If stack_dir = -1 Then
                step_x = 0
                step_y = 1
            End If
            part_index = part_ids(part_no)
            ' An id beyond GridCalculator.LayerOffset in absolute value marks a part laid across
            ' from the previous one. The offset is taken off with the sign kept, so with
            ' LayerOffset L the id -(L + 3) becomes -3. The part starts at alt_x/alt_y and does
            ' not move next_x/next_y.
            If Math.Abs(part_index) > GridCalculator.LayerOffset Then
                layer_flag = 1
                part_index = Math.Sign(part_index) * (Math.Abs(part_index) - GridCalculator.LayerOffset)
                base_x = alt_x
                base_y = alt_y
            Else
                layer_flag = 0
                base_x = next_x
                base_y = next_y
            End If
            shape_kind = 0
            part_w = widths(Math.Abs(part_index))
            part_h = heights(Math.Abs(part_index))
            ' A height of 0 marks a round part: its diameter is the width, and it is drawn as a
            ' circle.
            If part_h = 0 Then
                shape_kind = 1
                part_h = part_w
            End If
            ' rotate_mode 1 turns parts a quarter for directions 2 and 4, and rotate_mode -1 does
            ' so for directions 1 and 3. A negative id turns that part once more, and two turns
            ' cancel: rotate_mode 1, direction 2 and a negative id leave width and height as
            ' given.
            If rotate_mode = 1 And (direction = 2 Or direction = 4) Then
                GridCalculator.Swap(part_w, part_h)
            End If
            If rotate_mode = -1 And (direction = 1 Or direction = 3) Then
                GridCalculator.Swap(part_w, part_h)
            End If
            If part_index < 0 Then
                GridCalculator.Swap(part_w, part_h)
            End If
            ' The test is width <= height, so a square counts as vertical. The choice only decides
            ' how a mark on the part is written.
            If part_w <= part_h Then
                orientation = StringTable.OrientationVertical()
            Else
                orientation = StringTable.OrientationHorizontal()
            End If
            end_x = base_x + part_w
            end_y = base_y + part_h
            ' Layout to page: a part at base_x 40 with scale 0.5 and offset_x 20 starts at page x
            ' 40 (20 + 40 × 0.5).
            sx1 = base_x * scale
            sy1 = base_y * scale
            sx2 = end_x * scale
            sy2 = end_y * scale
            Select Case shape_kind
                Case 0
                    px1 = offset_x + sx1
                    px2 = offset_x + sx2
                    py1 = offset_y + sy1
                    py2 = offset_y + sy2
                    ' Every rectangle is bracketed the same way: AppendPointCommand with 255
                    ' before it and with 100 after it.
                    ReportPrinter.AppendPointCommand(255, 0, 0, 0)
                    ReportPrinter.AppendRectangleCommand(px1, py1, px2, py2, draw_thickness, 0, StringTable.TextAt614Len2())
                    ReportPrinter.AppendPointCommand(100, 0, 0, 0)
                Case 1
                    cx = offset_x + (sx1 + sx2) / 2
                    cy = offset_y + (sy1 + sy2) / 2
                    ' The radius is half the scaled width. The empty orientation sends a mark on
                    ' this part to the single centred number below.
                    radius = Math.Abs(sx2 - sx1) / 2
                    ReportPrinter.AppendArcCommand(cx, cy, radius, 0, 360, 1, 0, "")
                    orientation = ""
            End Select
            box_w = px2 - px1
            box_h = py2 - py1
            ' box_w is kept at 1 or more.
            If box_w < 1 Then
                box_w = 1
            End If
            label_x = px1
            label_y = py1
            ' Only the first part draws the limit. Stacking along x, it is a line at y end_y from
            ' x base_x to limit_x, marked at limit_x. Stacking along y, it is a line at x end_x
            ' from y base_y to limit_y, marked 1 past limit_y.
            If part_no = 1 And stack_dir = 1 Then
                sx1 = base_x * scale
                sy1 = end_y * scale
                sx2 = limit_x * scale
                sy2 = end_y * scale
                px1 = offset_x + sx1
                px2 = offset_x + sx2
                py1 = offset_y + sy1
                py2 = offset_y + sy2
                ReportPrinter.AppendPointCommand(255, 255, 0, 0)
                ReportPrinter.AppendRectangleCommand(px1, py1, px2, py2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendPointCommand(255, 0, 0, 0)
                px1 = offset_x + limit_x * scale
                py1 = offset_y + end_y * scale
                ReportPrinter.AppendLabelCommand(px1, py1, 5, StringTable.MarkLimitX(), 3, 3, 0)
            ElseIf part_no = 1 And stack_dir = -1 Then
                sx1 = end_x * scale
                sy1 = base_y * scale
                sx2 = end_x * scale
                sy2 = limit_y * scale
                px1 = offset_x + sx1
                px2 = offset_x + sx2
                py1 = offset_y + sy1
                py2 = offset_y + sy2
                ReportPrinter.AppendPointCommand(255, 255, 0, 0)
                ReportPrinter.AppendRectangleCommand(px1, py1, px2, py2, draw_thickness, 0, StringTable.TextAt614Len2())
                ReportPrinter.AppendPointCommand(255, 0, 0, 0)
                px1 = offset_x + end_x * scale
                py1 = offset_y + limit_y * scale
                ReportPrinter.AppendLabelCommand(px1, py1 + 1, 5, StringTable.MarkLimitY(), 7, 3, 0)
            End If
            mark_found = 0
            ' mark_no keeps its value after Exit For, so the printed number is the part's position
            ' in marks, not its id: with marks(1) = 7 and marks(2) = 3, part 3 is labelled 2.
            For mark_no = 1 To mark_count
                If Math.Abs(part_index) = marks(mark_no) Then
                    mark_found = 1
                    Exit For
                End If
            Next
            If mark_found = 1 Then
                mid_x = (base_x + end_x) / 2
                mid_y = (base_y + end_y) / 2
                px1 = offset_x + mid_x * scale
                py1 = offset_y + mid_y * scale
                If orientation = CStr(StringTable.OrientationVertical()) Then
                    ReportPrinter.AppendLabelCommand(px1, py1, box_w, CStr(mark_no), 1, 3, 0)
                    py1 += 3
                    ReportPrinter.AppendLabelCommand(px1, py1, 0, StringTable.MarkLine1(), 1, 3, 0)
                    py1 += 3
                    ReportPrinter.AppendLabelCommand(px1, py1, 0, StringTable.MarkLine2(), 1, 3, 0)
                ElseIf orientation = CStr(StringTable.OrientationHorizontal()) Then
                    label_y = label_y + box_h / 2 + 2
                    label_x += box_w / 2
                    ReportPrinter.AppendLabelCommand(label_x, label_y, 0, CStr(mark_no) & StringTable.MarkSuffix(), 1, 3, 0)
                Else
                    box_w = px1
                    ReportPrinter.AppendLabelCommand(px1, py1, 0, CStr(mark_no), 4, 3, 0)
                End If
            End If
            ' Every part, marked or not, moves the next position on.
            px1 = Int(offset_x + mid_x * scale)
            py1 = Int(offset_y + mid_y * scale)
            ' Int floors, so positions are whole layout units: base_x 10 and a width of 25.6 give
            ' new_x 35. new_x/new_y step along the stack, and alt_x/alt_y step across it.
            new_x = Int(base_x + step_x * part_w)
            alt_x = Int(base_x + step_y * part_w)
            new_y = Int(base_y + step_y * part_h)
            alt_y = Int(base_y + step_x * part_h)
            ' Only ordinary parts move the next position. Only an ordinary first part moves
            ' origin_y (stacking along x) or origin_x (stacking along y) by its own size, which
            ' hands the caller the start of the next row or column.
            If layer_flag <> 1 Then
                next_x = new_x
                next_y = new_y
                If part_no = 1 And stack_dir = 1 Then
                    origin_y = origin_y + part_h
                End If
                If part_no = 1 And stack_dir = -1 Then
                    origin_x = origin_x + part_w
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Closing the preview window, by its own close box or by Escape, closes this form too, and the
    ''' form then disposes itself in FormClosed.
    ''' </summary>
    Private Sub PreviewDialog_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles PreviewDialog.FormClosing
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cuts value to the given number of decimals towards zero. 2.567 with 2 digits gives 2.56 (the
    ''' floor of 256.7 is 256), and -2.567 gives -2.56 (the ceiling of -256.7 is -256). Zero takes
    ''' the ceiling path and stays 0.
    ''' </summary>
    Private Function RoundDown(ByVal value As Single, ByVal digits As Integer) As Single
        Dim factor As Single = CSng(10 ^ digits)
        If value > 0 Then
            Return CSng(Math.Floor(value * factor) / factor)
        End If
        Return CSng(Math.Ceiling(value * factor) / factor)
    End Function

End Class
