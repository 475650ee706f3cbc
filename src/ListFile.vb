''' <summary>
''' Text tables in the format SpreadEditorForm's export writes: one line a row, each value followed
''' by StringTable.ReadText160Length2. SpreadEditorForm's list and MainForm9's parts and inspection
''' lists are kept this way.
''' </summary>
Friend Module ListFile
    ''' <summary>
    ''' Mode 0 reads file into data(0 to lastCol, row) from row 0 (no rows when there is no file);
    ''' mode 1 writes data to it.
    ''' </summary>
    Friend Sub ListFileIO(ByVal mode As Integer, ByRef data(,) As String, ByVal file As String, ByVal lastCol As Integer)
        Dim memoMark As String = CStr(StringTable.ReadText160Length2())
        Dim fileNo As Integer
        Dim values() As String
        Dim lineText As String
        Dim row As Integer
        Dim y As Integer

        If mode = 0 Then
            ReDim data(lastCol, -1)
            If Dir(file, FileAttribute.Normal) = "" Then Exit Sub
            fileNo = FreeFile()
            FileOpen(fileNo, file, OpenMode.Input)
            Do Until EOF(fileNo)
                values = Split(LineInput(fileNo), memoMark)
                row = UBound(data, 2) + 1
                ReDim Preserve data(lastCol, row)
                For y = 0 To Math.Min(lastCol, UBound(values))
                    data(y, row) = values(y)
                Next
            Loop
            FileClose(fileNo)
        Else
            fileNo = FreeFile()
            FileOpen(fileNo, file, OpenMode.Output)
            For row = 0 To UBound(data, 2)
                lineText = ""
                For y = 0 To lastCol
                    lineText = lineText & data(y, row) & memoMark
                Next
                PrintLine(fileNo, lineText)
            Next
            FileClose(fileNo)
        End If
    End Sub
End Module
