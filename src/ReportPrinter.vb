Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Module ReportPrinter

Public Document As PrintPreviewForm
''' <summary>
''' Record indexes of the orientation commands. It is filled only while SplitMode is not 1.
''' </summary>
Friend PageMarks() As Int32
Private lastProcessedIndex As Int32 = 0
''' <summary>
''' Index of the last record rendered, where 0 means start from the first record.
''' </summary>
Friend CurrentIndex As Int32
''' <summary>
''' Highest used index in commandLines, which is also the number of records because slot 0 stays
''' empty.
''' </summary>
Friend LineCount As Int32

Private commandLines() As String
Private defaultPaperName As String       'default printer setting
Private defaultOrientation As Int32      'default printer setting
Private currentPaperName As String       'current paper name
''' <summary>
''' Portrait is 0 and landscape is -1, the numeric form of VB's False and True.
''' </summary>
Private currentOrientation As Int32      'pageorientation Portrait(0)/Landscape(-1)

Private fontFace As String = StringTable.DefaultFontName()   'fontface
''' <summary>
''' Size in points, the unit RenderPage sets on the page.
''' </summary>
Private fontSize As Single = 10.5F                           'fontsize
Private fontColorAlpha As Int32 = 255                        'fontcolor alpha
Private fontColorCode As Long = 0                            'fontcolor hexcode
Private penColorAlpha As Int32 = 255                         'pencolor alpha
Private penColorCode As Long = 0                             'pencolor hexcode
Private fillHatchStyle As Int32 = 0                          'fill hatch style
Private fillBackAlpha As Int32 = 255                         'fill background alpha
''' <summary>
''' With both colours black and full alpha, any fill before a fill colour command comes out black.
''' </summary>
Private fillBackColorCode As Long = RGB(0, 0, 0)             'fill background hexcode
Private fillForeAlpha As Int32 = 255                         'fill foreground alpha
Private fillForeColorCode As Long = RGB(0, 0, 0)             'fill foreground hexcode

Friend Sub BeginDocument(ByRef paperName As String, ByRef orientation As Int32)
   'Description: record the default printer setting
   'pageorientation: Portrait(0)/Landscape(other value)

   defaultPaperName = paperName
   defaultOrientation = orientation
   currentPaperName = paperName
   currentOrientation = orientation
   ' Only 0 gives portrait, and any other value gives landscape.
   If orientation = 0 Then PrintPreviewForm._documentHost.DefaultPageSettings.Landscape = False Else PrintPreviewForm._documentHost.DefaultPageSettings.Landscape = True

   LineCount = 0
   ' The first append stores at index 1, so 1000 records fit before the array has to grow.
   ReDim commandLines(1000)
End Sub

''' <summary>
''' This trims the array to an upper bound of exactly LineCount. The next append grows it by 1000
''' again.
''' </summary>
Friend Sub TrimLines()
   'Description: Redim Preserve the command lines to the number of recorded lines
   ReDim Preserve commandLines(LineCount)
End Sub

Friend Sub ResetPageMarks()
   'Description: Reset the page marks array so that it starts empty.
   ReDim PageMarks(0)
   CurrentIndex = 0
End Sub

Friend Sub ClearLines()
   'Description: Reset all the records before the setup of any page printing
   CurrentIndex = 0
   LineCount = 0
   ' This leaves an upper bound of 0, so the next append grows the array straight to 1000 slots.
   ReDim commandLines(LineCount)
End Sub

Friend Sub RenderPage(ByRef e As System.Drawing.Printing.PrintPageEventArgs)

   'Description:
   'Print the report by looping through the recorded command lines.
   'Each line is split into its print variables; the 1st variable is the operation code.

   'Param: e = the print page being printed, holding the graphics device for drawing onto the page.

   Dim partCount As Integer         'number of print variables in the line
   Dim parts(50) As String

   ' All drawing on this page is in points (1/72 inch), which includes the raw pen and line
   ' widths.
   e.Graphics.PageUnit = GraphicsUnit.Point

   ' The loop only leaves through an orientation command, so each page ends at one. CurrentIndex
   ' is kept at module level, so the next PrintPage call resumes at the record after the one that
   ' ended this page. It is advanced before the read, so slot 0 is never rendered.
   Do While CurrentIndex <= LineCount
      CurrentIndex += 1                        'go to next record

      partCount = GridCalculator.SplitCommand(commandLines(CurrentIndex), parts)
      ' The two branches differ only in what they record at an orientation command. This branch
      ' stores lastProcessedIndex, and the other appends to PageMarks. Unknown opcodes match no
      ' Case and are skipped in both branches.
      If GridCalculator.SplitMode = 1 Then
         ' The opcode is upper-cased before comparing, so a code can only match if it is upper
         ' case itself.
         Select Case UCase(parts(1))
            Case StringTable.TextCommandCode() : DrawTextCommand(e, parts, partCount)
            Case StringTable.BlockCommandCode() : DrawBlockCommand(e, parts, partCount)
            Case StringTable.RectangleCommandCode() : DrawRectangleCommand(e, parts, partCount)
            Case StringTable.FillRectangleCommandCode() : FillRectangleCommand(e, parts, partCount)
            Case StringTable.ArcCommandCode() : DrawArcCommand(e, parts, partCount)
            Case StringTable.PieCommandCode() : FillPieCommand(e, parts, partCount)
            Case StringTable.FontFaceCommandCode() : SetFontFace(e, parts, partCount)
            Case StringTable.PenColorCommandCode() : SetPenColor(e, parts, partCount)
            Case StringTable.FontColorCommandCode() : SetFontColor(e, parts, partCount)
            Case StringTable.FillColorCommandCode() : SetFillColor(e, parts, partCount)

            'Page orientation
            Case StringTable.OrientationCommandCode()
               ' Any value other than the reset code takes the Else branch and ends the job.
               If UCase(parts(2)) = StringTable.OrientationResetCode() Then
                  'gettextorientation: pagesettings.papersize
                  parts(3) = PrintPreviewForm._documentHost.DefaultPageSettings.PaperSize.PaperName
                  'print the prior setting (landscape/portrait)
                  parts(4) = CStr(currentOrientation)

                  currentPaperName = parts(3)
                  ' currentPaperName follows the printer's default paper, not a value in the
                  ' command line. The orientation keeps its prior value.
                  currentOrientation = CInt(Val(parts(4)))

                  ' More pages are requested unless this orientation command is the last recorded
                  ' line.
                  If LineCount = CurrentIndex Then
                     e.HasMorePages = False
                  Else
                     e.HasMorePages = True
                  End If
                  lastProcessedIndex = CurrentIndex                 'record the last processed record
                  Exit Do
               Else
                  'reset to the default page orientation
                  currentPaperName = defaultPaperName : currentOrientation = defaultOrientation : e.HasMorePages = False

                  'reset to start
                  CurrentIndex = 0
                  Exit Do
               End If

         End Select

      Else

         Select Case UCase(parts(1))
            Case StringTable.TextCommandCode() : DrawTextCommand(e, parts, partCount)
            Case StringTable.BlockCommandCode() : DrawBlockCommand(e, parts, partCount)
            Case StringTable.RectangleCommandCode() : DrawRectangleCommand(e, parts, partCount)
            Case StringTable.FillRectangleCommandCode() : FillRectangleCommand(e, parts, partCount)
            Case StringTable.ArcCommandCode() : DrawArcCommand(e, parts, partCount)
            Case StringTable.PieCommandCode() : FillPieCommand(e, parts, partCount)
            Case StringTable.FontFaceCommandCode() : SetFontFace(e, parts, partCount)
            Case StringTable.PenColorCommandCode() : SetPenColor(e, parts, partCount)
            Case StringTable.FontColorCommandCode() : SetFontColor(e, parts, partCount)
            Case StringTable.FillColorCommandCode() : SetFillColor(e, parts, partCount)

            'Page orientation
            Case StringTable.OrientationCommandCode()
               If UCase(parts(2)) = StringTable.OrientationResetCode() Then
                  'gettextorientation: pagesettings.papersize
                  parts(3) = PrintPreviewForm._documentHost.DefaultPageSettings.PaperSize.PaperName
                  'print current setting (landscape/portrait)
                  parts(4) = CStr(currentOrientation)

                  currentPaperName = parts(3)
                  currentOrientation = CInt(Val(parts(4)))

                  'record where the page orientation section starts
                  ReDim Preserve PageMarks(UBound(PageMarks, 1) + 1) : PageMarks(UBound(PageMarks, 1)) = CurrentIndex

                  e.HasMorePages = True

                  If LineCount = CurrentIndex Then
                     e.HasMorePages = False
                  End If

                  Exit Do
               Else
                  'reset to the default page orientation
                  currentPaperName = defaultPaperName : currentOrientation = defaultOrientation : e.HasMorePages = False
                  ReDim Preserve PageMarks(UBound(PageMarks, 1) + 1) : PageMarks(UBound(PageMarks, 1)) = CurrentIndex

                  'Reset to start
                  CurrentIndex = 0
                  Exit Do
               End If

         End Select

      End If

   Loop
End Sub

Friend Sub ApplyPageOrientation(ByRef e As System.Drawing.Printing.QueryPageSettingsEventArgs, ByRef printDoc As System.Drawing.Printing.PrintDocument)
   'Description: Manage the current pagesetting
   'Purpose: print the report in the different pageorientation

   'Caution: This must be placed in the QueryPageSettings event handler
   'Method: send back the page settings with the current page orientation.
   Dim landscapeValue As Boolean = True

   ' printDoc is ByRef, so the caller's variable now refers to GridCalculator.ActiveDocument
   ' whatever was passed in.
   printDoc = GridCalculator.ActiveDocument
   ' The orientation recorded by RenderPage is replaced here by the active document's
   ' DefaultPageSettings.Landscape. The page is laid out from that property at query time, not
   ' from the command lines. True maps to -1 because VB's True converts to -1.
   Select Case printDoc.DefaultPageSettings.Landscape
      Case False : currentOrientation = 0                          'Portrait
      Case landscapeValue : currentOrientation = -1                'Landscape
   End Select

   Select Case currentOrientation
      Case 0 : e.PageSettings.Landscape = False   'Portrait
      Case -1 : e.PageSettings.Landscape = True   'Landscape
   End Select
End Sub

Friend Sub AppendLabelCommand(ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal text As String, ByVal textMode As Integer, ByVal textSize As Single, Optional ByVal valueB As Single = 0)

   'Description: Add a print record to the command lines
   'Condition: To create a textstring in a set code
   '           to using the loop to a collection of print
   '           command code at once.

   'Param:
   'x = the print column
   'y = the print row
   'width = width of the print box
   'text = text for the record to be printed out

   'Purpose: Record a full command of a group of line code for later printout.

   Dim line As String
   Dim items(13) As String
   items(0) = StringTable.LabelCommandPrefix()
   items(1) = Str(x)
   items(2) = StringTable.ReadText160Length2()
   items(3) = Str(y)
   items(4) = StringTable.ReadText160Length2()
   items(5) = Str(width)
   items(6) = StringTable.LabelTextStart()
   items(7) = text
   items(8) = StringTable.LabelTextEnd()
   items(9) = Format(textMode, "")
   items(10) = StringTable.ReadText160Length2()
   items(11) = Str(textSize)
   items(12) = StringTable.ReadText160Length2()
   items(13) = Str(valueB)
   line = String.Concat(items)

   LineCount += 1
   'redimpreserve the command lines if the record is over their size.
   If LineCount > UBound(commandLines, 1) Then ReDim Preserve commandLines(UBound(commandLines, 1) + 1000)
   commandLines(LineCount) = line

   'LineCount = the number of records in the command lines
   'CurrentIndex = the record being read

End Sub

Friend Sub AppendLabelShortCommand(ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal text As String, ByVal textMode As Integer, ByVal textSize As Single)
   'Description: Add a print record to the command lines
   'Condition: To create a textstring in a set code
   '           to using the loop to a collection of print
   '           command code at once.

   'Param:
   'x = the print column
   'y = the print row
   'width = width of the print box
   'text = text for the record to be printed out

   'Purpose: Record a full command of a group of line code for later printout.

   Dim line As String
   Dim items(11) As String
   items(0) = StringTable.ShortLabelCommandPrefix()
   items(1) = Str(x)
   items(2) = StringTable.ShortLabelSeparator()
   items(3) = Str(y)
   items(4) = StringTable.ShortLabelSeparator()
   items(5) = Str(width)
   items(6) = StringTable.ShortLabelTextStart()
   items(7) = text
   items(8) = StringTable.ShortLabelTextEnd()
   items(9) = Format(textMode, "")
   items(10) = StringTable.ShortLabelSeparator()
   items(11) = Str(textSize)
   line = String.Concat(items)

   LineCount += 1
   'redimpreserve the command lines if the record is over their size.
   If LineCount > UBound(commandLines, 1) Then ReDim Preserve commandLines(UBound(commandLines, 1) + 1000)
   commandLines(LineCount) = line

   'LineCount = the number of records in the command lines
   'CurrentIndex = the record being read

End Sub

Friend Sub AppendRectangleCommand(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, Optional ByVal lineWidth As Single = 1, Optional ByVal lineStyle As Int32 = 0, Optional ByVal mode As String = "B")
   'Description: Add a print record to the command lines
   'Condition: To create a textstring in a set code
   '           to using the loop to a collection of print
   '           command code at once.

   'Param:
   'x1, y1 = first corner
   'x2, y2 = opposite corner
   'lineWidth = width of the line
   'lineStyle = 0 solid, 1 dash, 2 dot, 3 dashdot, 4 dashdotdot
   'mode = drawing mode of the rectangle

   'Purpose: Record a full command of a group of line code for later printout.

   Dim line As String
   ' The field order must stay as it is because DrawRectangleCommand reads parts(2) to parts(8) as
   ' x1, y1, x2, y2, width, style and mode.
   Dim items(13) As String
   items(0) = StringTable.RectangleCommandPrefix()
   items(1) = Str(x1)
   items(2) = StringTable.ReadText160Length2()
   items(3) = Str(y1)
   items(4) = StringTable.ReadText160Length2()
   items(5) = Str(x2)
   items(6) = StringTable.ReadText160Length2()
   items(7) = Str(y2)
   items(8) = StringTable.ReadText160Length2()
   items(9) = Str(lineWidth)
   items(10) = StringTable.ReadText160Length2()
   items(11) = Format(lineStyle, "")
   items(12) = StringTable.ReadText160Length2()
   items(13) = mode
   line = String.Concat(items)

   LineCount += 1
   'redimpreserve the command lines if the record is over their size.
   If LineCount > UBound(commandLines, 1) Then ReDim Preserve commandLines(UBound(commandLines, 1) + 1000)
   commandLines(LineCount) = line

   'LineCount = the number of records in the command lines
   'CurrentIndex = the record being read

End Sub

Friend Sub AppendLineCommand(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
   'Description: Add a print record to the command lines
   'Condition: To create a textstring in a set code
   '           to using the loop to a collection of print
   '           command code at once.

   'Param:
   'x1, y1 = start point
   'x2, y2 = end point

   'Purpose: Record a full command of a group of line code for later printout.

   Dim line As String
   Dim items(7) As String
   items(0) = StringTable.LineCommandPrefix()
   items(1) = Str(x1)
   items(2) = StringTable.ReadText160Length2()
   items(3) = Str(y1)
   items(4) = StringTable.ReadText160Length2()
   items(5) = Str(x2)
   items(6) = StringTable.ReadText160Length2()
   items(7) = Str(y2)
   line = String.Concat(items)

   LineCount += 1
   'redimpreserve the command lines if the record is over their size.
   If LineCount > UBound(commandLines, 1) Then ReDim Preserve commandLines(UBound(commandLines, 1) + 1000)
   commandLines(LineCount) = line

   'LineCount = the number of records in the command lines
   'CurrentIndex = the record being read

End Sub

Friend Sub AppendArcCommand(ByVal centerX As Single, ByVal centerY As Single, ByVal radius As Single, Optional ByVal startAngle As Single = 0, Optional ByVal endAngle As Single = 360, Optional ByVal penWidth As Int32 = 1, Optional ByVal lineStyle As Int32 = 0, Optional ByVal mode As String = "")
   'Description: Add a print record to the command lines
   'Condition: To create a textstring in a set code
   '           to using the loop to a collection of print
   '           command code at once.

   'Param:
   'centerX, centerY = point-x and point-y of the circle's center
   'radius = radius
   'startAngle = start-angle
   'endAngle = end-angle
   'penWidth = width of the pen
   'lineStyle = 0 solid, 1 dash, 2 dot, 3 dashdot, 4 dashdotdot
   'mode = drawing mode; <blank> = go with the default setting.

   'Purpose: Record a full command of a group of line code for later printout.

   Dim line As String
   ' The field order must stay as it is because DrawArcCommand reads parts(2) to parts(9) in this
   ' order.
   Dim items(15) As String
   items(0) = StringTable.ArcCommandPrefix()
   items(1) = Str(centerX)
   items(2) = StringTable.ReadText160Length2()
   items(3) = Str(centerY)
   items(4) = StringTable.ReadText160Length2()
   items(5) = Str(radius)
   items(6) = StringTable.ReadText160Length2()
   items(7) = Str(startAngle)
   items(8) = StringTable.ReadText160Length2()
   items(9) = Str(endAngle)
   items(10) = StringTable.ReadText160Length2()
   items(11) = Format(penWidth, "")
   items(12) = StringTable.ReadText160Length2()
   items(13) = Format(lineStyle, "")
   items(14) = StringTable.ReadText160Length2()
   items(15) = mode
   line = String.Concat(items)

   LineCount += 1
   'redimpreserve the command lines if the record is over their size.
   If LineCount > UBound(commandLines, 1) Then ReDim Preserve commandLines(UBound(commandLines, 1) + 1000)
   commandLines(LineCount) = line

   'LineCount = the number of records in the command lines
   'CurrentIndex = the record being read

End Sub

Friend Sub AppendCircleCommand(ByVal centerX As Single, ByVal centerY As Single, ByVal radius As Single, Optional ByVal startAngle As Single = 0, Optional ByVal endAngle As Single = 360)
   'Description: Add a print record to the command lines
   'Condition: To create a textstring in a set code
   '           to using the loop to a collection of print
   '           command code at once.

   'Param:
   'centerX, centerY = point-x and point-y of the circle's center
   'radius = radius
   'startAngle = start-angle
   'endAngle = end-angle

   'Purpose: Record a full command of a group of line code for later printout.

   Dim line As String
   Dim items(9) As String
   items(0) = StringTable.CircleCommandPrefix()
   items(1) = Str(centerX)
   items(2) = StringTable.ReadText160Length2()
   items(3) = Str(centerY)
   items(4) = StringTable.ReadText160Length2()
   items(5) = Str(radius)
   items(6) = StringTable.ReadText160Length2()
   items(7) = Str(startAngle)
   items(8) = StringTable.ReadText160Length2()
   items(9) = Str(endAngle)
   line = String.Concat(items)

   LineCount += 1
   'redimpreserve the command lines if the record is over their size.
   If LineCount > UBound(commandLines, 1) Then ReDim Preserve commandLines(UBound(commandLines, 1) + 1000)
   commandLines(LineCount) = line

   'LineCount = the number of records in the command lines
   'CurrentIndex = the record being read

End Sub

''' <summary>
''' The text follows the prefix unchanged with no separators added, so the caller must supply fields
''' in the form the reader expects.
''' </summary>
Friend Sub AppendRawCommand(ByVal text As String)
   'Description: Add a print record to the command lines
   'Condition: To create a textstring in a set code
   '           to using the loop to a collection of print
   '           command code at once.

   'Param:
   'text = text for the record to be printed out

   'Purpose: Record a full command of a group of line code for later printout.

   Dim line As String = StringTable.RawCommandPrefix() & text

   LineCount += 1
   'redimpreserve the command lines if the record is over their size.
   If LineCount > UBound(commandLines, 1) Then ReDim Preserve commandLines(UBound(commandLines, 1) + 1000)
   commandLines(LineCount) = line

   'LineCount = the number of records in the command lines
   'CurrentIndex = the record being read

End Sub

Friend Sub AppendPointCommand(ByVal left As Int32, ByVal top As Int32, ByVal right As Int32, ByVal bottom As Int32)
   'Description: Add a print record to the command lines
   'Condition: To create a textstring in a set code
   '           to using the loop to a collection of print
   '           command code at once.

   'Param:
   'left   : x-coordinate
   'top    : y-coordinate
   'right
   'bottom

   'Purpose: Record a full command of a group of line code for later printout.

   Dim line As String
   Dim items(7) As String
   items(0) = StringTable.PointCommandPrefix()
   items(1) = Format(left, "")
   items(2) = StringTable.ReadText160Length2()
   items(3) = Format(top, "")
   items(4) = StringTable.ReadText160Length2()
   items(5) = Format(right, "")
   items(6) = StringTable.ReadText160Length2()
   items(7) = Format(bottom, "")
   line = String.Concat(items)

   LineCount += 1
   'redimpreserve the command lines if the record is over their size.
   If LineCount > UBound(commandLines, 1) Then ReDim Preserve commandLines(UBound(commandLines, 1) + 1000)
   commandLines(LineCount) = line

   'LineCount = the number of records in the command lines
   'CurrentIndex = the record being read

End Sub

Friend Sub AppendPixelCommand(ByVal left As Int32, ByVal top As Int32, ByVal right As Int32, ByVal bottom As Int32)
   'Description: Add a print record to the command lines

   'Param:
   'left   : x-coordinate
   'top    : y-coordinate
   'right
   'bottom

   'Purpose: Record a full command of a group of line code for later printout.

   Dim line As String
   Dim items(7) As String
   items(0) = StringTable.PixelCommandPrefix()
   items(1) = Format(left, "")
   items(2) = StringTable.ReadText160Length2()
   items(3) = Format(top, "")
   items(4) = StringTable.ReadText160Length2()
   items(5) = Format(right, "")
   items(6) = StringTable.ReadText160Length2()
   items(7) = Format(bottom, "")
   line = String.Concat(items)

   LineCount += 1
   'redimpreserve the command lines if the record is over their size.
   If LineCount > UBound(commandLines, 1) Then ReDim Preserve commandLines(UBound(commandLines, 1) + 1000)
   commandLines(LineCount) = line

   'LineCount = the number of records in the command lines
   'CurrentIndex = the record being read

End Sub

Friend Sub AppendPolygonCommand(ByVal style As Int32, ByVal x1 As Int32, ByVal y1 As Int32, ByVal x2 As Int32, ByVal y2 As Int32, Optional ByVal x3 As Int32 = -1, Optional ByVal y3 As Int32 = -1, Optional ByVal x4 As Int32 = -1, Optional ByVal y4 As Int32 = -1)
   'Description: Add a print record to the command lines
   'When any of the last four values is not given, they take the values of the first four coordinates.

   'Purpose: Record a full command of a group of line code for later printout.

   If x3 = -1 Or y3 = -1 Or x4 = -1 Or y4 = -1 Then x3 = x1 : y3 = y1 : x4 = x2 : y4 = y2

   Dim line As String
   Dim items(17) As String
   items(0) = StringTable.PolygonCommandPrefix()
   items(1) = Format(style, "")
   items(2) = StringTable.ReadText160Length2()
   items(3) = Format(x1, "")
   items(4) = StringTable.ReadText160Length2()
   items(5) = Format(y1, "")
   items(6) = StringTable.ReadText160Length2()
   items(7) = Format(x2, "")
   items(8) = StringTable.ReadText160Length2()
   items(9) = Format(y2, "")
   items(10) = StringTable.ReadText160Length2()
   items(11) = Format(x3, "")
   items(12) = StringTable.ReadText160Length2()
   items(13) = Format(y3, "")
   items(14) = StringTable.ReadText160Length2()
   items(15) = Format(x4, "")
   items(16) = StringTable.ReadText160Length2()
   items(17) = Format(y4, "")
   line = String.Concat(items)

   LineCount += 1
   'redimpreserve the command lines if the record is over their size.
   If LineCount > UBound(commandLines, 1) Then ReDim Preserve commandLines(UBound(commandLines, 1) + 1000)
   commandLines(LineCount) = line

   'LineCount = the number of records in the command lines
   'CurrentIndex = the record being read

End Sub

Friend Sub AppendFlagCommand(ByVal enabled As Boolean, ByVal key As String, ByVal value As Int32)
   'Description: Add a print record to the command lines
   'value is kept to 0 or -1.

   If value <> 0 And value <> -1 Then value = 0
   Dim line As String
   Dim items(5) As String
   items(0) = StringTable.FlagCommandPrefix()
   items(1) = Format(enabled, "")
   items(2) = StringTable.ReadText160Length2()
   items(3) = UCase(key)
   items(4) = StringTable.ReadText160Length2()
   items(5) = Format(value, "")
   line = String.Concat(items)

   LineCount += 1
   'redimpreserve the command lines if the record is over their size.
   If LineCount > UBound(commandLines, 1) Then ReDim Preserve commandLines(UBound(commandLines, 1) + 1000)
   commandLines(LineCount) = line

   'LineCount = the number of records in the command lines
   'CurrentIndex = the record being read

End Sub

Private Sub DrawRectangleCommand(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByVal parts() As String, ByVal partCount As Int32)
   'Description: Draw a rectangle outline, or a single line between the two points

   Dim mode As String
   With e.Graphics

      'Definition of the pen variables
      Dim linePen As Pen
      Dim lineStyle As Int32
      Dim lineWidth As Single
      'From Section
      Dim x1 As Single = GridCalculator.ToPageUnits(Val(parts(2)))        'x1
      Dim x2, swap As Single
      Dim y1 As Single = GridCalculator.ToPageUnits(Val(parts(3)))        'y1
      'To section
      x2 = GridCalculator.ToPageUnits(Val(parts(4)))                      'x2
      Dim y2 As Single = GridCalculator.ToPageUnits(Val(parts(5)))        'y2
      ' The line width is not passed through ToPageUnits, so it stays in points while the
      ' coordinates are converted.
      lineWidth = Val(parts(6))                                          'linewidth
      lineStyle = CInt(Val(parts(7)))                                    'linestyle

      mode = parts(8)                                                    'process

      Select Case UCase(mode)
         ' The fill is drawn first so the outline drawn below stays on top of it.
         Case StringTable.FilledModeCode1(), StringTable.FilledModeCode2() : FillRectangleCommand(e, parts, partCount)            'filled rectangle
      End Select

      'default linewidth setting
      If lineWidth = 0 Then lineWidth = 0.1F

      'Setlinecolor description
      linePen = CreatePen(penColorAlpha, penColorCode, lineWidth, lineStyle)

      'Rectangle:
      '   Point1(x1,y1)-upper left corner
      '   Point2(x2,y1)-upper right corner
      '   Point3(x2,y2)-lower right corner
      '   Point4(x1,y2)-lower left corner

      Select Case UCase(mode)
         ' Only these modes draw four edges. Any other mode, including an empty one, draws one
         ' line from (x1,y1) to (x2,y2).
         Case StringTable.FilledModeCode1(), StringTable.FilledModeCode2(), StringTable.TextAt614Len2()
            'Reassign the point values, to ensure x1/y1 is the upper left coordinate, x2/y2 is the lower right coordinate.
            If x1 > x2 Then
               swap = x1 : x1 = x2 : x2 = swap
            End If
            If y1 > y2 Then
               swap = y1 : y1 = y2 : y2 = swap
            End If
            .DrawLine(linePen, x1, y1, x2, y1)
            .DrawLine(linePen, x2, y1, x2, y2)
            .DrawLine(linePen, x2, y2, x1, y2)
            .DrawLine(linePen, x1, y2, x1, y1)
         Case Else
            .DrawLine(linePen, x1, y1, x2, y2)
      End Select
      linePen.Dispose()

   End With
End Sub

Private Sub DrawArcCommand(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByVal parts() As String, ByVal partCount As Int32)
   'Description: Draw a circle or an arc outline, optionally with the lines from the center to its ends.
   'The circle is bounded by the rectangle top-left corner (x-r, y-r) with width and height 2r.

   '2 = center x
   '3 = center y
   '4 = radius
   '5 = start angle
   '6 = end angle
   '7 = pen width
   '8 = line style
   '9 = drawing mode

   Dim mode As String
   Dim centerX, centerY, startAngle, swapAngle As Single
   Dim endAngle As Single
   Dim sweepAngle As Single
   With e.Graphics
      centerX = GridCalculator.ToPageUnits(Val(parts(2)))       'Center x
      centerY = GridCalculator.ToPageUnits(Val(parts(3)))       'Center y
      Dim arcPen As Pen
      Dim startRadians, endRadians As Single
      Dim radius As Single = GridCalculator.ToPageUnits(Val(parts(4)))        'r
      startAngle = Val(parts(5))                                'start angle in degree
      ' CInt rounds any fraction in the end angle away here. The start angle keeps two decimals,
      ' also once the swap below has made it the end angle.
      endAngle = CInt(Val(parts(6)))                            'end angle in degree
      Dim lineStyle As Int32
      Dim penWidth As Int32 = CInt(Val(parts(7)))               'pen width
      lineStyle = CInt(Val(parts(8)))                           'linestyle
      mode = parts(9)                                           'process

      'Convert degrees to radians
      startRadians = startAngle / 180 * Math.PI
      endRadians = endAngle / 180 * Math.PI

      If startAngle < 0 Then
         ' Wrapping leaves the angle in 0 to 360 inclusive, so -90 becomes 270 and 450 becomes 90.
         Do
            startAngle += 360
         Loop While startAngle < 0
      End If
      If startAngle > 360 Then
         Do
            startAngle -= 360
         Loop While startAngle > 360
      End If

      ' GDI+ measures angles clockwise because page y grows downward. Mirroring turns a
      ' counter-clockwise angle into the clockwise one, so 90 (straight up) becomes 270. Zero is
      ' left alone because 360 - 0 would give 360.
      If startAngle <> 0 Then
         'Reverse the clock from forward degree to backward degree to accommodate the degree in + value.
         startAngle = 360 - startAngle
      End If

      'Handle with easy 0.0x error that affect the operation of 2 float value is equal or not.
      startAngle = Int(startAngle * 100 + 0.0001) / 100
      ' The truncation just before this keeps two decimals, so 12.345 becomes 12.34. The added
      ' 0.0001 stops a value a hair under a hundredth from dropping a whole hundredth.
      startAngle = CSng(Format(startAngle, StringTable.AngleFormat()))

      If endAngle < 0 Then
         Do
            endAngle += 360
         Loop While endAngle < 0
      End If
      If endAngle > 360 Then
         Do
            endAngle -= 360
         Loop While endAngle > 360
      End If

      If endAngle <> 0 Then
         'Reverse the clock from forward degree to backward degree to accommodate the degree in + value.
         endAngle = 360 - endAngle
      End If

      endAngle = CInt(Int(endAngle * 100 + 0.0001) / 100)
      endAngle = CInt(Val(Format(endAngle, StringTable.AngleFormat())))

      'swap start and end angle
      swapAngle = startAngle
      startAngle = endAngle
      endAngle = swapAngle

      Dim x1, x2, y1, y2, boxWidth, boxHeight As Single
      Select Case UCase(mode)
         ' The fill is drawn before the outline so the outline stays visible on top.
         Case StringTable.FilledModeCode1(), StringTable.FilledModeCode2() : FillPieCommand(e, parts, partCount)
      End Select

      ' The width is Int32, so a width below 1 such as 0.4 rounds to 0 and is then drawn as 1.
      If penWidth = 0 Then penWidth = 1

      'Setlinecolor description
      arcPen = CreatePen(penColorAlpha, penColorCode, penWidth, lineStyle)

      x1 = centerX - radius          'x
      y1 = centerY - radius          'y
      boxWidth = radius * 2          'w
      boxHeight = radius * 2         'h

      ' Equal or nearly opposite ends count as a whole circle. For example, 0 to 360 leaves start
      ' and end both at 0 after mirroring and the swap. An arc asked for as 0 to 0 also draws a
      ' full circle, not nothing.
      If Math.Abs(endAngle - startAngle) <= 0.1 Or Math.Abs(endAngle - startAngle) >= 359.9 Then
         'full circle
         .DrawEllipse(arcPen, x1, y1, boxWidth, boxHeight)
      Else
         ' When the start lies past the end, the sweep wraps through 0. For example, 300 to 30
         ' sweeps 360 - 300 + 30 = 90.
         If startAngle > endAngle Then
            sweepAngle = 360 - startAngle + endAngle
         Else
            sweepAngle = endAngle - startAngle
         End If

         'Draw the arc
         .DrawArc(arcPen, x1, y1, boxWidth, boxHeight, startAngle, sweepAngle)
      End If

      Select Case UCase(mode)
         ' These modes also draw the two radius lines that close the arc into a pie outline.
         Case StringTable.FilledModeCode1(), StringTable.FilledModeCode2(), StringTable.TextAt614Len2()
            'Lines from the center to the start and end points
            x1 = centerX + radius * Math.Cos(startRadians)     '+x   = center + (radius * cos(angle))
            y1 = centerY - radius * Math.Sin(startRadians)     '-y   = center - (radius * sin(angle))
            x2 = centerX + radius * Math.Cos(endRadians)
            y2 = centerY - radius * Math.Sin(endRadians)

            .DrawLine(arcPen, centerX, centerY, x1, y1)
            .DrawLine(arcPen, centerX, centerY, x2, y2)
      End Select
      arcPen.Dispose()
   End With
End Sub

Private Sub FillPieCommand(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByVal parts() As String, ByVal partCount As Int32)
   'Description: Fill a circle or a pie with the fill color

   '2 = center x
   '3 = center y
   '4 = radius
   '5 = start angle
   '6 = end angle

   Dim centerX, centerY, startAngle, swapAngle As Single
   Dim endAngle As Single
   Dim sweepAngle As Single

   With e.Graphics
      ' The fields are written with a point as the decimal sign whatever the culture, so Val
      ' reads them as every other record does. CInt rounds the end angle to a whole degree.
      centerX = GridCalculator.ToPageUnits(Val(parts(2)))
      centerY = GridCalculator.ToPageUnits(Val(parts(3)))
      Dim radius As Single = GridCalculator.ToPageUnits(Val(parts(4)))
      startAngle = Val(parts(5))
      endAngle = CInt(Val(parts(6)))
      If startAngle < 0 Then
         Do
            startAngle += 360
         Loop While startAngle < 0
      End If
      If startAngle > 360 Then
         Do
            startAngle -= 360
         Loop While startAngle > 360
      End If

      If startAngle <> 0 Then
         'Reverse the clock from forward degree to backward degree to accommodate the degree in + value.
         startAngle = 360 - startAngle
      End If

      'Handle with easy 0.0x error that affect the operation of 2 float value is equal or not.
      startAngle = Int(startAngle * 100 + 0.0001) / 100
      startAngle = CSng(Format(startAngle, StringTable.AngleFormat()))

      If endAngle < 0 Then
         Do
            endAngle += 360
         Loop While endAngle < 0
      End If
      If endAngle > 360 Then
         Do
            endAngle -= 360
         Loop While endAngle > 360
      End If

      If endAngle <> 0 Then
         'Reverse the clock from forward degree to backward degree to accommodate the degree in + value.
         endAngle = 360 - endAngle
      End If

      'Handle with easy 0.0x error that affect the operation of 2 float value is equal or not.
      endAngle = CInt(Int(endAngle * 100 + 0.0001) / 100)
      endAngle = CInt(Val(Format(endAngle, StringTable.AngleFormat())))

      'swap start and end angle
      swapAngle = startAngle
      startAngle = endAngle
      endAngle = swapAngle

      Dim fillBrush As Brush
      Dim boxLeft As Single = centerX - radius
      Dim boxWidth As Single
      Dim boxTop As Single = centerY - radius
      boxWidth = radius * 2
      Dim boxHeight As Single = radius * 2

      'Set Brushcolor description
      fillBrush = CreateBrush(fillHatchStyle, fillBackAlpha, fillBackColorCode, fillForeAlpha, fillForeColorCode)
      ' The same whole-circle rule as in DrawArcCommand keeps the fill and the outline matching.
      If Math.Abs(endAngle - startAngle) <= 0.1 Or Math.Abs(endAngle - startAngle) >= 359.9 Then
         .FillEllipse(fillBrush, boxLeft, boxTop, boxWidth, boxHeight)
      Else
         If startAngle > endAngle Then
            sweepAngle = 360 - startAngle + endAngle
         Else
            sweepAngle = endAngle - startAngle
         End If

         'Fill the pie
         .FillPie(fillBrush, boxLeft, boxTop, boxWidth, boxHeight, startAngle, sweepAngle)
      End If
      fillBrush.Dispose()
   End With
End Sub

Private Sub FillRectangleCommand(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByVal parts() As String, ByVal partCount As Int32)
   'Description: Fill a rectangle with the fill color

   With e.Graphics
      Dim fillBrush As Brush

      '   Point1(x1,y1)-upper left corner
      '   Point2(x2,y2)-lower right corner
      Dim x1 As Single = GridCalculator.ToPageUnits(Val(parts(2)))         'x1
      Dim x2, boxWidth As Single
      Dim y1 As Single = GridCalculator.ToPageUnits(Val(parts(3)))         'y1
      x2 = GridCalculator.ToPageUnits(Val(parts(4)))                       'x2
      Dim y2 As Single = GridCalculator.ToPageUnits(Val(parts(5)))         'y2

      ' In a single-line If every statement after Then belongs to the If, so the swap is complete.
      ' boxWidth is only a temporary here and is worked out again below.
      If x1 > x2 Then boxWidth = x1 : x1 = x2 : x2 = boxWidth
      Dim boxHeight As Single
      If y1 > y2 Then boxHeight = y1 : y1 = y2 : y2 = boxHeight

      'calculate width and height
      boxWidth = x2 - x1            'w
      boxHeight = y2 - y1           'h

      'Set Brushcolor description
      fillBrush = CreateBrush(fillHatchStyle, fillBackAlpha, fillBackColorCode, fillForeAlpha, fillForeColorCode)

      .FillRectangle(fillBrush, x1, y1, boxWidth, boxHeight)
      fillBrush.Dispose()

   End With
End Sub

''' <summary>
''' Fields are parts(2) for the paper name and parts(3) for the orientation (0 or -1).
''' </summary>
Private Sub SetPageOrientation(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByVal parts() As String, ByVal partCount As Int32)
   'Description: Record the paper name and the page orientation for printing.

   currentPaperName = parts(2)
   currentOrientation = CInt(Val(parts(3)))

End Sub

Private Sub SetFontFace(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByVal parts() As String, ByVal partCount As Int32)
   'Description: Set the font face for the following text.

   fontFace = parts(2)

End Sub

Private Sub SetPenColor(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByVal parts() As String, ByVal partCount As Int32)
   'Description: Set the pen color for the following lines.

   Dim alpha As Int32 = CInt(Val(parts(2)))                 'pencolor alpha
   Dim red As Int32
   Dim green As Int32
   red = CInt(Val(parts(3)))                                'r
   green = CInt(Val(parts(4)))                              'g
   Dim blue As Int32 = CInt(Val(parts(5)))                  'b
   penColorAlpha = alpha
   ' RGB packs the three channels into one number. Alpha is kept separately because that number
   ' has no room for it.
   penColorCode = RGB(red, green, blue)

End Sub

Private Sub SetFontColor(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByVal parts() As String, ByVal partCount As Int32)
   'Description: Set the font color for the following text.

   Dim alpha As Int32 = CInt(Val(parts(2)))                 'fontcolor alpha
   Dim red As Int32
   Dim green As Int32
   red = CInt(Val(parts(3)))                                'r
   green = CInt(Val(parts(4)))                              'g
   Dim blue As Int32 = CInt(Val(parts(5)))                  'b
   fontColorAlpha = alpha
   fontColorCode = RGB(red, green, blue)

End Sub

Private Sub SetFillColor(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByVal parts() As String, ByVal partCount As Int32)
   'Description: Set the hatch style and the two colors used to fill shapes.

   Dim styleIndex As Int32                                  'hatch style
   Dim backAlpha As Int32                                   'background alpha
   Dim backGreen As Int32                                   'g
   Dim backRed As Int32                                     'r
   Dim backBlue As Int32                                    'b
   Dim foreAlpha As Int32                                   'foreground alpha
   Dim foreBlue As Int32                                    'b
   Dim foreGreen As Int32                                   'g
   Dim foreRed As Int32                                     'r
   styleIndex = CInt(Val(parts(2)))
   backAlpha = CInt(Val(parts(3)))
   backRed = CInt(Val(parts(4)))
   backGreen = CInt(Val(parts(5)))
   backBlue = CInt(Val(parts(6)))
   foreAlpha = CInt(Val(parts(7)))
   foreRed = CInt(Val(parts(8)))
   foreGreen = CInt(Val(parts(9)))
   foreBlue = CInt(Val(parts(10)))
   fillHatchStyle = styleIndex
   fillBackAlpha = backAlpha
   fillBackColorCode = RGB(backRed, backGreen, backBlue)
   fillForeAlpha = foreAlpha
   fillForeColorCode = RGB(foreRed, foreGreen, foreBlue)

End Sub

Private Function CreatePen(ByVal alpha As Int32, ByVal colorCode As Int64, ByVal width As Single, ByVal style As Int32) As System.Drawing.Pen
   'Description: Create the pen from the given alpha, color code, width and line style
   Dim blue As Int32
   Dim green As Int32
   Dim linePen As System.Drawing.Pen
   Dim penColor As Color
   Dim red As Int32
   SplitColorCode(colorCode, red, green, blue)
   ' Color.FromArgb throws when alpha or any channel is outside 0 to 255. Alpha values read from
   ' the commands are not clamped before this point.
   penColor = Color.FromArgb(alpha, red, green, blue)
   ' A negative width is drawn as 0.1 point. Callers map 0 to a width of their own before this.
   If width < 0 Then width = 0.1F

   linePen = New Pen(penColor, width)
   Select Case style
      'Line style
      Case 0 : linePen.DashStyle = DashStyle.Solid
      Case 1 : linePen.DashStyle = DashStyle.Dash
      Case 2 : linePen.DashStyle = DashStyle.Dot
      Case 3 : linePen.DashStyle = DashStyle.DashDot
      Case 4 : linePen.DashStyle = DashStyle.DashDotDot
      Case Else : linePen.DashStyle = DashStyle.Solid
   End Select
   Return linePen
End Function

Private Function CreateBrush(ByVal styleIndex As Int32, ByVal backAlpha As Int32, ByVal backColorCode As Int64, ByVal foreAlpha As Int32, ByVal foreColorCode As Int64) As System.Drawing.Brush
   'Description: Create the hatch brush from the given style and the two colors
   Dim blue As Int32
   Dim green As Int32
   Dim backColor As Color
   Dim foreColor As Color
   Dim red As Int32
   SplitColorCode(backColorCode, red, green, blue)
   backColor = Color.FromArgb(backAlpha, red, green, blue)
   SplitColorCode(foreColorCode, red, green, blue)
   foreColor = Color.FromArgb(foreAlpha, red, green, blue)
   ' The Int32 style is converted to HatchStyle. With the defaults, style 0 and both colours
   ' black, the hatch looks solid black.
   Return New HatchBrush(styleIndex, foreColor, backColor)
End Function

Private Sub SplitColorCode(ByVal colorCode As Int64, ByRef red As Int32, ByRef green As Int32, ByRef blue As Int32)
   'Description: Get RGB value from the given hexcode
   Dim hexCode As String = Right(StringTable.HexPadding() & Hex(colorCode), 6)
   ' RGB() puts red in the lowest byte, so the six hex digits read BBGGRR. For example, RGB(18,
   ' 52, 86) = &H563412 gives red 12, green 34 and blue 56 in hex. Right(..., 6) drops any digits
   ' above the lowest three bytes.
   red = CInt(Val(StringTable.HexPrefix() & Mid(hexCode, 5, 2)))
   green = CInt(Val(StringTable.HexPrefix() & Mid(hexCode, 3, 2)))
   blue = CInt(Val(StringTable.HexPrefix() & Mid(hexCode, 1, 2)))
End Sub

End Module
