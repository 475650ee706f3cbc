' Stand-in for FarPoint Spread (not served by any registry here): the data model that holds the
' cells of a sheet, the selection model, and their event types. Only what the project calls.

Namespace FarPoint.Win.Spread.Model

    Public Enum SheetDataModelEventType
        CellsUpdated
        RowsAdded
        RowsRemoved
    End Enum

    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

    Public Class SheetDataModelEventArgs
        Inherits EventArgs

        Public ReadOnly Property Type As SheetDataModelEventType
        ''' <summary>The changed cell's row, or the first row added or removed.</summary>
        Public ReadOnly Property Row As Integer
        ''' <summary>The changed cell's column; -1 for row events.</summary>
        Public ReadOnly Property Column As Integer

        Friend Sub New(type As SheetDataModelEventType, row As Integer, column As Integer)
            Me.Type = type
            Me.Row = row
            Me.Column = column
        End Sub
    End Class

    ''' <summary>
    ''' Holds a sheet's rows. A row or cell that was never written is Nothing, so a 6000-row sheet
    ''' costs little. Changed fires for every content change, from a user or from code.
    ''' </summary>
    Public Class DefaultSheetDataModel
        Public Event Changed(sender As Object, e As SheetDataModelEventArgs)

        Friend ReadOnly Rows As New List(Of RowData)()
        Friend ColumnCount As Integer

        Friend Property RowCount As Integer
            Get
                Return Rows.Count
            End Get
            Set(value As Integer)
                If value > Rows.Count Then
                    AddRows(Rows.Count, value - Rows.Count)
                ElseIf value < Rows.Count Then
                    RemoveRows(Math.Max(value, 0), Rows.Count - Math.Max(value, 0))
                End If
            End Set
        End Property

        ''' <summary>The row's record, or Nothing when out of range or never written and create is False.</summary>
        Friend Function GetRow(row As Integer, create As Boolean) As RowData
            If row < 0 OrElse row >= Rows.Count Then Return Nothing
            If Rows(row) Is Nothing AndAlso create Then Rows(row) = New RowData()
            Return Rows(row)
        End Function

        ''' <summary>The cell's record, or Nothing when out of range or never written and create is False.</summary>
        Friend Function GetCell(row As Integer, col As Integer, create As Boolean) As CellData
            If col < 0 OrElse col >= ColumnCount Then Return Nothing
            Dim rd As RowData = GetRow(row, create)
            If rd Is Nothing Then Return Nothing
            If rd.Cells.Length <= col Then
                If Not create Then Return Nothing
                ReDim Preserve rd.Cells(ColumnCount - 1)
            End If
            If rd.Cells(col) Is Nothing AndAlso create Then rd.Cells(col) = New CellData()
            Return rd.Cells(col)
        End Function

        ''' <summary>Writes a cell's text and value; out-of-range writes are dropped.</summary>
        Friend Sub SetContent(row As Integer, col As Integer, text As String, value As Object)
            Dim cd As CellData = GetCell(row, col, True)
            If cd Is Nothing OrElse (cd.Text = text AndAlso Object.Equals(cd.Value, value)) Then Return
            cd.Text = text
            cd.Value = value
            RaiseEvent Changed(Me, New SheetDataModelEventArgs(SheetDataModelEventType.CellsUpdated, row, col))
        End Sub

        ''' <summary>
        ''' Inserts blank rows before row (row = RowCount appends); later rows move down. A row
        ''' outside 0 to RowCount throws, as no such place exists.
        ''' </summary>
        Friend Sub AddRows(row As Integer, count As Integer)
            If row < 0 OrElse row > Rows.Count Then Throw New ArgumentOutOfRangeException(NameOf(row))
            If count <= 0 Then Return
            Rows.InsertRange(row, New RowData(count - 1) {})
            RaiseEvent Changed(Me, New SheetDataModelEventArgs(SheetDataModelEventType.RowsAdded, row, -1))
        End Sub

        ''' <summary>Removes rows; later rows move up. The part beyond the last row is ignored.</summary>
        Friend Sub RemoveRows(row As Integer, count As Integer)
            row = Math.Max(0, row)
            count = Math.Min(count, Rows.Count - row)
            If count <= 0 Then Return
            Rows.RemoveRange(row, count)
            RaiseEvent Changed(Me, New SheetDataModelEventArgs(SheetDataModelEventType.RowsRemoved, row, -1))
        End Sub
    End Class

    Friend Class RowData
        Public Cells(-1) As CellData
        Public Locked As Boolean
    End Class

    Friend Class CellData
        Public Text As String = ""
        Public Value As Object
        ''' <summary>Color.Empty when not set.</summary>
        Public BackColor As Color
        Public CellType As Global.FarPoint.Win.Spread.CellType.BaseCellType
    End Class

    ''' <summary>
    ''' The selection: the anchor is where it started (the active cell), the lead where it ends.
    ''' Without a range both are the active cell.
    ''' </summary>
    Public Class DefaultSheetSelectionModel
        Private _anchorRow, _anchorColumn, _leadRow, _leadColumn As Integer

        Public ReadOnly Property AnchorRow As Integer
            Get
                Return _anchorRow
            End Get
        End Property

        Public ReadOnly Property AnchorColumn As Integer
            Get
                Return _anchorColumn
            End Get
        End Property

        Public ReadOnly Property LeadRow As Integer
            Get
                Return _leadRow
            End Get
        End Property

        Public ReadOnly Property LeadColumn As Integer
            Get
                Return _leadColumn
            End Get
        End Property

        Friend Sub SetSelection(anchorRow As Integer, anchorColumn As Integer, leadRow As Integer, leadColumn As Integer)
            _anchorRow = anchorRow
            _anchorColumn = anchorColumn
            _leadRow = leadRow
            _leadColumn = leadColumn
        End Sub

        Friend ReadOnly Property TopRow As Integer
            Get
                Return Math.Min(_anchorRow, _leadRow)
            End Get
        End Property

        Friend ReadOnly Property BottomRow As Integer
            Get
                Return Math.Max(_anchorRow, _leadRow)
            End Get
        End Property

        Friend ReadOnly Property LeftColumn As Integer
            Get
                Return Math.Min(_anchorColumn, _leadColumn)
            End Get
        End Property

        Friend ReadOnly Property RightColumn As Integer
            Get
                Return Math.Max(_anchorColumn, _leadColumn)
            End Get
        End Property

        Friend Function Contains(row As Integer, col As Integer) As Boolean
            Return row >= TopRow AndAlso row <= BottomRow AndAlso col >= LeftColumn AndAlso col <= RightColumn
        End Function
    End Class

End Namespace
