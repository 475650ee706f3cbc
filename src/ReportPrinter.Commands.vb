Partial Module ReportPrinter

''' <summary>
''' Draws a label record. parts(2) to parts(7) are x, y, width, text, textMode and the text size,
''' all but the text and textMode in the reports' unit. y is the line the text stands on, and
''' textMode places it: 0 from x, 1 centred on x, 2 ending at x, 3 from x and centred on y, 4
''' centred on x and y, 7 centred on x and hanging from y. A width other than 0 is the box the
''' text is clipped to.
''' </summary>
Private Sub DrawTextCommand(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByVal parts() As String, ByVal partCount As Int32)
   'Description: Draw the text of a label record with the current font face and font color

   Dim red As Int32
   Dim green As Int32
   Dim blue As Int32
   Dim x As Single = GridCalculator.ToPageUnits(Val(parts(2)))           'x
   Dim y As Single = GridCalculator.ToPageUnits(Val(parts(3)))           'y
   Dim width As Single = GridCalculator.ToPageUnits(Val(parts(4)))       'box width
   Dim textMode As Int32 = CInt(Val(parts(6)))                           'placement
   fontSize = GridCalculator.ToPageUnits(Val(parts(7)))                   'text size

   Dim textFormat As New StringFormat(StringFormatFlags.NoWrap)
   Select Case textMode
      Case 1, 4, 7 : textFormat.Alignment = StringAlignment.Center
      Case 2 : textFormat.Alignment = StringAlignment.Far
   End Select
   Select Case textMode
      Case 3, 4 : textFormat.LineAlignment = StringAlignment.Center
      Case 7 : textFormat.LineAlignment = StringAlignment.Near
      Case Else : textFormat.LineAlignment = StringAlignment.Far
   End Select

   ' The text is filled as a path: Mono's GDI+ places DrawString text as if the page unit were
   ' the device's own, while paths follow the Point unit like every other command.
   SplitColorCode(fontColorCode, red, green, blue)
   Using textFont As New Font(fontFace, fontSize), textBrush As New SolidBrush(Color.FromArgb(fontColorAlpha, red, green, blue)), textPath As New System.Drawing.Drawing2D.GraphicsPath()
      If width = 0 Then
         textPath.AddString(parts(5), textFont.FontFamily, textFont.Style, fontSize, New PointF(x, y), textFormat)
      Else
         ' Near, Center and Far are 0, 1 and 2, so the box starts that many half widths (or half
         ' line heights) before the point.
         Dim height As Single = fontSize * textFont.FontFamily.GetLineSpacing(textFont.Style) / textFont.FontFamily.GetEmHeight(textFont.Style)
         Dim box As New RectangleF(x - width * textFormat.Alignment / 2, y - height * textFormat.LineAlignment / 2, width, height)
         textPath.AddString(parts(5), textFont.FontFamily, textFont.Style, fontSize, box, textFormat)
         e.Graphics.SetClip(box)
      End If
      e.Graphics.FillPath(textBrush, textPath)
      e.Graphics.ResetClip()
   End Using
End Sub

''' <summary>
''' The short label record holds the same fields as the label record up to the text size, so it
''' is drawn the same way.
''' </summary>
Private Sub DrawBlockCommand(ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByVal parts() As String, ByVal partCount As Int32)
   DrawTextCommand(e, parts, partCount)
End Sub

End Module
