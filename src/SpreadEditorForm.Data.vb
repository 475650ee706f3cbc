''' <summary>
''' Where SpreadEditorForm's list and measurement rows come from.
''' </summary>
Partial Class SpreadEditorForm
    ''' <summary>
    ''' The folder the import and export dialogs start in.
    ''' </summary>
    Private ReadOnly Property ReportPath() As String
        Get
            Return AppSettings.DataPath
        End Get
    End Property

    ''' <summary>
    ''' Mode 0 reads the list into data(column, row) from row 0, mode 1 writes it. No file: the
    ''' form's own store in the data folder; a file: one in the format the export writes.
    ''' </summary>
    Private Sub DbSelect(ByVal mode As Integer, ByRef data(,) As String, ByVal file As String)
        If file Is Nothing Then file = AppSettings.DataPath & Me.Name
        ListFileIO(mode, data, file, COL)
    End Sub

    ''' <summary>
    ''' The measurement rows: the rows of the table of the given key (GridCalculator.TableFileIO) as
    ''' data(column, row) from row 0, column 0 the code and column 1 the name.
    ''' </summary>
    Private Sub ReadMeasureInfo(ByVal mode As Integer, ByRef data(,) As String, ByVal key As String)
        Dim count As Integer
        Dim rows() As GridCalculator.GridRow = Nothing

        GridCalculator.TableFileIO(mode, count, rows, key)
        ReDim data(1, count - 1)
        For ii As Integer = 1 To count
            data(0, ii - 1) = Trim(rows(ii).Code)
            data(1, ii - 1) = Trim(rows(ii).Name)
        Next
    End Sub
End Class
