''' <summary>
''' The tables the grid editors read and write, the master list and the check of a row against
''' it, and the flags of the lot-split job. The tables are text files in AppSettings.DataPath
''' named by the patterns CleanupForm deletes; their rows are 1-based with slot 0 empty.
''' </summary>
Partial Module GridCalculator

    ''' <summary>
    ''' One row of a table.
    ''' </summary>
    Structure GridRow
        ''' <summary>Row number, 1-based.</summary>
        Public RowNo As Short
        ''' <summary>Column 0, 32 characters.</summary>
        Public Code As String
        ''' <summary>Column 1, 32 characters: the name checked against the master list.</summary>
        Public Name As String
        ''' <summary>The column 2 flag.</summary>
        Public Flag As Short
        Public Value As Single
        Public Value2 As Single
        Public Count As Short
        ''' <summary>The result of CalculateCable.</summary>
        Public Status As Short
    End Structure

    ''' <summary>
    ''' The Count a cell's text gives: its leading number (Val), rounded half to even, so 2.5 gives
    ''' 2, and cut to what a Short holds, so 40000 gives 32767. The editors' checks refuse a count
    ''' past that before a save; the paths that run no check store it cut.
    ''' </summary>
    Function CountOf(ByVal text As String) As Short
        Return CShort(Math.Max(Short.MinValue, Math.Min(Short.MaxValue, Math.Round(Val(text)))))
    End Function

    ''' <summary>Set by a table read that failed; cleared by one that succeeded.</summary>
    Public FileErrorFlg As Boolean

    ''' <summary>True while a job (the lot split) is running.</summary>
    Public JobRunning As Boolean

    ''' <summary>Set to ask the running job to stop.</summary>
    Public StopRequested As Boolean

    ''' <summary>The fit rule of MainForm4's datPfit_ASE: 0 or 1.</summary>
    Public A_Sel As Integer

    ''' <summary>
    ''' The offset of stacked pieces in MainForm4's placement order. A type index is a row number
    ''' (a Short), so no type index is larger than this.
    ''' </summary>
    Public Const LayerOffset As Integer = Short.MaxValue

    ''' <summary>Set by a table write that failed; LastWriteResult reports it.</summary>
    Private writeFailed As Boolean

    ''' <summary>The master list as ReadMasterList last read it, for CalculateCable.</summary>
    Private masterNames() As String = {""}
    Private masterRates(,) As String = New String(-1, 0) {}

    ''' <summary>
    ''' Mode 0 reads the table that key names into rows(1..count); a file that cannot be read sets
    ''' FileErrorFlg and gives count 0, and a missing file is an empty table. Mode 1 writes
    ''' rows(1..count), texts cut or padded to 32 characters. Key Nothing names one table, key
    ''' TextAt13354Len8 the other.
    ''' </summary>
    Public Sub TableFileIO(ByVal mode As Integer, ByRef count As Integer, ByRef rows() As GridRow, ByVal key As Object)
        If key Is Nothing Then
            TableIO(mode, count, rows, AppSettings.DataPath & CStr(StringTable.TextAt4472Len10()))
        Else
            TableIO(mode, count, rows, AppSettings.DataPath & CStr(StringTable.TextAt4392Len10()))
        End If
    End Sub

    ''' <summary>
    ''' The same for the filtered table, which the debug path writes and MainForm4 reads. There is
    ''' one filtered table, whatever the key.
    ''' </summary>
    Public Sub FilterTableFileIO(ByVal mode As Integer, ByRef count As Integer, ByRef rows() As GridRow, ByVal key As Object)
        TableIO(mode, count, rows, AppSettings.DataPath & CStr(StringTable.TextAt14236Len10()))
    End Sub

    ''' <summary>
    ''' Brings the filtered table up to date: each row's Status is checked again against the
    ''' master list and the table is written back.
    ''' </summary>
    Public Sub FilterTableUpdate()
        Dim count As Integer
        Dim rows() As GridRow = Nothing
        FilterTableFileIO(0, count, rows, Nothing)
        If FileErrorFlg Then Exit Sub
        Dim result As Integer
        Dim texts() As String = Nothing, values() As Single = Nothing, text As String = Nothing, value As Single
        For i As Integer = 1 To count
            CalculateCable(result, rows(i).Value, rows(i).Value2, Trim(rows(i).Name), texts, values, values, value, values, values, texts, value, value, text, value, value)
            rows(i).Status = CShort(result)
        Next
        FilterTableFileIO(1, count, rows, Nothing)
    End Sub

    ''' <summary>
    ''' After a table write: -1 when the write failed, 0 when it succeeded.
    ''' </summary>
    Public Function LastWriteResult() As Integer
        If writeFailed Then Return -1
        Return 0
    End Function

    ''' <summary>
    ''' One line a row, its eight fields separated by tabs, in UTF-8.
    ''' </summary>
    Private Sub TableIO(ByVal mode As Integer, ByRef count As Integer, ByRef rows() As GridRow, ByVal fileName As String)
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        If mode = 0 Then
            count = 0
            rows = New GridRow(0) {}
            FileErrorFlg = False
            If Not IO.File.Exists(fileName) Then Exit Sub
            Try
                Dim lines() As String = IO.File.ReadAllLines(fileName, System.Text.Encoding.UTF8)
                Dim read(lines.Length) As GridRow
                For i As Integer = 1 To lines.Length
                    Dim f() As String = lines(i - 1).Split(ControlChars.Tab)
                    If f.Length <> 8 Then Throw New FormatException()
                    read(i).RowNo = Short.Parse(f(0), inv)
                    read(i).Code = f(1)
                    read(i).Name = f(2)
                    read(i).Flag = Short.Parse(f(3), inv)
                    read(i).Value = Single.Parse(f(4), inv)
                    read(i).Value2 = Single.Parse(f(5), inv)
                    read(i).Count = Short.Parse(f(6), inv)
                    read(i).Status = Short.Parse(f(7), inv)
                Next
                rows = read
                count = lines.Length
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is IO.IOException
                FileErrorFlg = True
            End Try
        Else
            Dim lines(count - 1) As String
            For i As Integer = 1 To count
                lines(i - 1) = String.Join(ControlChars.Tab, rows(i).RowNo.ToString(inv), LSet(rows(i).Code, 32), LSet(rows(i).Name, 32),
                    rows(i).Flag.ToString(inv), rows(i).Value.ToString("R", inv), rows(i).Value2.ToString("R", inv), rows(i).Count.ToString(inv), rows(i).Status.ToString(inv))
            Next
            Try
                IO.File.WriteAllLines(fileName, lines, System.Text.Encoding.UTF8)
                writeFailed = False
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException
                writeFailed = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The master list file in DataPath: one entry a line, its name and then its value columns,
    ''' separated by tabs.
    ''' </summary>
    Private Function MasterListPath() As String
        Return AppSettings.DataPath & "MasterList.txt"
    End Function

    ''' <summary>
    ''' Reads the master list: names(1..n) (slot 0 empty) and rates(column, 1..n), the entries'
    ''' value columns as text. Returns n; with no file, 0 and empty arrays. The list is also kept
    ''' for CalculateCable.
    ''' </summary>
    Public Function ReadMasterList(ByRef names() As String, ByRef rates(,) As String) As Integer
        Dim lines() As String = New String() {}
        If IO.File.Exists(MasterListPath()) Then lines = IO.File.ReadAllLines(MasterListPath(), System.Text.Encoding.UTF8)
        Dim columns As Integer = 0
        For Each line As String In lines
            columns = Math.Max(columns, line.Split(ControlChars.Tab).Length - 1)
        Next
        ReDim names(lines.Length)
        ReDim rates(columns - 1, lines.Length)
        names(0) = ""
        For i As Integer = 1 To lines.Length
            Dim f() As String = lines(i - 1).Split(ControlChars.Tab)
            names(i) = f(0)
            For c As Integer = 0 To columns - 1
                If c + 1 < f.Length Then rates(c, i) = f(c + 1) Else rates(c, i) = ""
            Next
        Next
        masterNames = names
        masterRates = rates
        Return lines.Length
    End Function

    ''' <summary>
    ''' Writes the master list: names(1..count) and their value columns rates(column, 1..count).
    ''' </summary>
    Public Sub WriteMasterList(ByVal names() As String, ByVal rates(,) As String, ByVal count As Integer)
        Dim lines(count - 1) As String
        For i As Integer = 1 To count
            lines(i - 1) = names(i)
            For c As Integer = 0 To rates.GetUpperBound(0)
                lines(i - 1) &= ControlChars.Tab & rates(c, i)
            Next
        Next
        IO.File.WriteAllLines(MasterListPath(), lines, System.Text.Encoding.UTF8)
    End Sub

    ''' <summary>
    ''' Checks a row against the master list entry of its name. value1 is compared with the entry's
    ''' value column 0 and value2 with its column 1, as limits. result: 0 when the name is not in
    ''' the list or value1 is 0 (no value); 1 when the entry gives no limit (column 0 blank); -1
    ''' when a value is over its limit; 2 when both are within. The other arguments are the
    ''' callers' own and are left as they are.
    ''' </summary>
    Public Sub CalculateCable(ByRef result As Integer, ByVal value1 As Single, ByVal value2 As Single, ByVal name As String,
                              ByRef names() As String, ByRef column0() As Single, ByRef column1() As Single, ByRef limit1 As Single,
                              ByRef column2() As Single, ByRef column3() As Single, ByRef entryTexts() As String, ByRef limit2 As Single,
                              ByRef entryValue2 As Single, ByRef entryName As String, ByRef entryValue3 As Single, ByRef entryValue4 As Single)
        Dim entry As Integer = Array.IndexOf(masterNames, name, 1)

        If entry < 1 OrElse name = "" OrElse value1 = 0 Then
            result = 0
        ElseIf Trim(MasterRate(0, entry)) = "" Then
            result = 1
        ElseIf value1 > CSng(Val(MasterRate(0, entry))) OrElse value2 > CSng(Val(MasterRate(1, entry))) Then
            result = -1
        Else
            result = 2
        End If
    End Sub

    ''' <summary>Value column c of entry i as text; "" where the list has no such column.</summary>
    Private Function MasterRate(ByVal c As Integer, ByVal i As Integer) As String
        If c > masterRates.GetUpperBound(0) Then Return ""
        Return masterRates(c, i) & ""
    End Function

End Module
