''' <summary>
''' The members of GridCalculator that the print preview and ReportPrinter use.
''' </summary>
Partial Module GridCalculator

    ''' <summary>
    ''' What the print preview reads, indexed (column, row). Each screen's Print fills it before it
    ''' opens PrintPreviewForm; a list ends at the first row whose column 0 is empty.
    ''' </summary>
    Friend ItemTable As String(,)

    ''' <summary>
    ''' 1 makes RenderPage keep only the last record it rendered; any other value makes it record
    ''' every page end in PageMarks, which the print dialog's page range reads.
    ''' </summary>
    Friend SplitMode As Integer

    ''' <summary>
    ''' The document whose page settings ApplyPageOrientation lays every page out from.
    ''' </summary>
    Friend ActiveDocument As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' The recipient and sender lines of the slip (reportC4).
    ''' </summary>
    Friend DeliveryInfo As (ToName As String, FromName As String)

    ''' <summary>
    ''' Splits one command line into parts(1) onward and returns the field count. Fields end at the
    ''' field separator. A label's text runs from LabelTextStart to LabelTextEnd and is kept whole,
    ''' separators and all; each mark also ends the field before it. Slots past the last field are
    ''' cleared, so a short record leaves nothing of a longer one behind. MainForm8's getList is the
    ''' model.
    ''' </summary>
    Friend Function SplitCommand(ByVal line As String, ByVal parts() As String) As Integer
        Dim separator As String = CStr(StringTable.ReadText160Length2())
        Dim textStart As String = CStr(StringTable.LabelTextStart())
        Dim textEnd As String = CStr(StringTable.LabelTextEnd())
        Dim field As String = ""
        Dim count As Integer = 0
        Dim i As Integer = 1
        Dim textEndAt As Integer
        Array.Clear(parts, 0, parts.Length)
        ' A trailing separator emits the last field inside the loop, as in getList.
        line = line & separator
        Do While i <= Len(line)
            If Mid(line, i, Len(textStart)) = textStart Then
                count = count + 1
                parts(count) = field
                textEndAt = InStr(i + Len(textStart), line, textEnd)
                count = count + 1
                parts(count) = Mid(line, i + Len(textStart), textEndAt - i - Len(textStart))
                field = ""
                i = textEndAt + Len(textEnd)
            ElseIf Mid(line, i, Len(separator)) = separator Then
                count = count + 1
                parts(count) = field
                field = ""
                i = i + Len(separator)
            Else
                field = field & Mid(line, i, 1)
                i = i + 1
            End If
        Loop
        Return count
    End Function

    ''' <summary>
    ''' Converts the reports' unit, the millimetre (A4 is 210 by 297), to points, the unit RenderPage
    ''' sets on the page.
    ''' </summary>
    Friend Function ToPageUnits(ByVal value As Double) As Single
        Return CSng(value * 72 / 25.4)
    End Function

    Friend Sub Swap(ByRef first As Single, ByRef second As Single)
        Dim held As Single = first
        first = second
        second = held
    End Sub

    ''' <summary>
    ''' Reads a slip's title and type line from ItemTable's row, columns 0 and 1, as the lists read
    ''' their rows; nextRow receives the row after it.
    ''' </summary>
    Friend Sub GetReportTitle(ByVal row As Integer, ByRef nextRow As Integer, ByRef title As String, ByRef typeLine As String)
        title = ItemTable(0, row)
        typeLine = ItemTable(1, row)
        nextRow = row + 1
    End Sub

End Module
