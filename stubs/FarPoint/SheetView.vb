' Stand-in for FarPoint Spread (not served by any registry here): a sheet with its cells, columns,
' rows, active cell, selection, row filter and clipboard commands. Only what the project calls.
' Reading a cell outside the sheet gives an empty cell; writing one is dropped.

Namespace FarPoint.Win.Spread

    Public Class SheetView
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>A cell's content changed, by a user, a paste or code.</summary>
        Public Event CellChanged(sender As Object, e As SheetViewEventArgs)

        Private Shared ReadOnly PlainType As New TextCellType()

        Private WithEvents _data As New DefaultSheetDataModel()
        Friend ReadOnly ColumnList As New List(Of Column)()
        Private _activeRow, _activeColumn As Integer
        ''' <summary>The grid showing this sheet, told to repaint on every change.</summary>
        Friend Owner As FpSpread

        Public ReadOnly Property Models As SheetViewModels
        Public ReadOnly Property Cells As Cells
        Public ReadOnly Property Columns As Columns
        Public ReadOnly Property Rows As Rows
        Public ReadOnly Property RowFilter As HideRowFilter
        Public ReadOnly Property ColumnHeader As SheetHeader
        Public ReadOnly Property RowHeader As New SheetHeader(Nothing, New Columns(Nothing))
        Public ReadOnly Property ColumnFooter As New SheetHeader(Nothing, Nothing)
        Public ReadOnly Property FilterBar As New SheetHeader(Nothing, Nothing)
        Public ReadOnly Property ColumnFooterSheetCornerStyle As New StyleInfo()
        Public ReadOnly Property FilterBarHeaderStyle As New StyleInfo()
        Public ReadOnly Property SheetCornerStyle As New StyleInfo()
        Public Property SheetName As String
        Public Property ReferenceStyle As ReferenceStyle

        Public Sub New()
            Models = New SheetViewModels(_data)
            Cells = New Cells(Me, False)
            Columns = New Columns(Me)
            Rows = New Rows(Me)
            RowFilter = New HideRowFilter(Me)
            ColumnHeader = New SheetHeader(New Cells(Me, True), Columns)
        End Sub

        Friend ReadOnly Property Data As DefaultSheetDataModel
            Get
                Return _data
            End Get
        End Property

        ''' <summary>Empties the sheet: no rows, no columns, no filter, active cell (0, 0).</summary>
        Public Sub Reset()
            RowCount = 0
            ColumnCount = 0
            RowFilter.Clear()
            SetActiveCell(0, 0)
        End Sub

        Public Property RowCount As Integer
            Get
                Return _data.RowCount
            End Get
            Set(value As Integer)
                _data.RowCount = value
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return ColumnList.Count
            End Get
            Set(value As Integer)
                value = Math.Max(value, 0)
                _data.ColumnCount = value
                While ColumnList.Count < value
                    ColumnList.Add(New Column())
                End While
                If ColumnList.Count > value Then ColumnList.RemoveRange(value, ColumnList.Count - value)
                ClampActive()
                Changed()
            End Set
        End Property

        Public Property ActiveRowIndex As Integer
            Get
                Return _activeRow
            End Get
            Set(value As Integer)
                SetActiveCell(value, _activeColumn)
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return _activeColumn
            End Get
            Set(value As Integer)
                SetActiveCell(_activeRow, value)
            End Set
        End Property

        Public ReadOnly Property ActiveCell As Cell
            Get
                Return Cells(_activeRow, _activeColumn)
            End Get
        End Property

        ''' <summary>Makes (row, column) the active cell; the selection shrinks to it. Raises no event.</summary>
        Public Sub SetActiveCell(row As Integer, column As Integer)
            _activeRow = row
            _activeColumn = column
            Models.Selection.SetSelection(row, column, row, column)
            ClampActive()
            Changed()
        End Sub

        ''' <summary>Inserts count blank rows before row (row = RowCount appends).</summary>
        Public Sub AddUnboundRows(row As Integer, count As Integer)
            _data.AddRows(row, count)
        End Sub

        ''' <summary>Removes count rows from row on; the rows below move up with their cells and colours.</summary>
        Public Sub RemoveRows(row As Integer, count As Integer)
            _data.RemoveRows(row, count)
        End Sub

        ''' <summary>Copies the selection to the clipboard as tab-separated text and empties it.</summary>
        Public Sub ClipboardCut()
            ClipboardCopy()
            Dim sel As DefaultSheetSelectionModel = Models.Selection
            For r As Integer = sel.TopRow To sel.BottomRow
                For c As Integer = sel.LeftColumn To sel.RightColumn
                    If Not IsLocked(r, c) Then Cells(r, c).Text = ""
                Next
            Next
        End Sub

        ''' <summary>Copies the selection to the clipboard: cells split by tabs, rows by line breaks.</summary>
        Public Sub ClipboardCopy()
            Dim sel As DefaultSheetSelectionModel = Models.Selection
            Dim text As New System.Text.StringBuilder()
            For r As Integer = sel.TopRow To sel.BottomRow
                For c As Integer = sel.LeftColumn To sel.RightColumn
                    If c > sel.LeftColumn Then text.Append(vbTab)
                    text.Append(TextAt(r, c))
                Next
                text.Append(vbCrLf)
            Next
            Clipboard.SetText(text.ToString())
        End Sub

        ''' <summary>
        ''' Pastes tab-separated clipboard text from the selection's top-left cell on, after
        ''' ClipboardPasting (which can stop it) and before ClipboardPasted. Locked cells and cells
        ''' beyond the sheet are skipped.
        ''' </summary>
        Public Sub ClipboardPaste()
            If Owner IsNot Nothing AndAlso Owner.RaiseClipboardPasting() Then Return
            Dim lines As New List(Of String)(Clipboard.GetText().Replace(vbCrLf, vbLf).Split(CChar(vbLf)))
            If lines.Count > 0 AndAlso lines(lines.Count - 1) = "" Then lines.RemoveAt(lines.Count - 1)
            Dim sel As DefaultSheetSelectionModel = Models.Selection
            For i As Integer = 0 To lines.Count - 1
                Dim fields() As String = lines(i).Split(CChar(vbTab))
                For j As Integer = 0 To fields.Length - 1
                    Dim r As Integer = sel.TopRow + i
                    Dim c As Integer = sel.LeftColumn + j
                    If r < RowCount AndAlso c < ColumnCount AndAlso Not IsLocked(r, c) Then Cells(r, c).Text = fields(j)
                Next
            Next
            If Owner IsNot Nothing Then Owner.RaiseClipboardPasted()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Friend Function TextAt(row As Integer, col As Integer) As String
            Dim cd As CellData = _data.GetCell(row, col, False)
            Return If(cd Is Nothing, "", cd.Text)
        End Function

        Friend Function GetCellType(row As Integer, col As Integer) As BaseCellType
            Dim cd As CellData = _data.GetCell(row, col, False)
            If cd IsNot Nothing AndAlso cd.CellType IsNot Nothing Then Return cd.CellType
            If col >= 0 AndAlso col < ColumnList.Count AndAlso ColumnList(col).CellType IsNot Nothing Then Return ColumnList(col).CellType
            Return PlainType
        End Function

        Friend Function IsLocked(row As Integer, col As Integer) As Boolean
            Dim rd As RowData = _data.GetRow(row, False)
            Return (col >= 0 AndAlso col < ColumnList.Count AndAlso ColumnList(col).Locked) OrElse (rd IsNot Nothing AndAlso rd.Locked)
        End Function

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.SheetChanged()
        End Sub

        Private Sub ClampActive()
            Dim sel As DefaultSheetSelectionModel = Models.Selection
            _activeRow = ClampRow(_activeRow)
            _activeColumn = ClampColumn(_activeColumn)
            sel.SetSelection(ClampRow(sel.AnchorRow), ClampColumn(sel.AnchorColumn), ClampRow(sel.LeadRow), ClampColumn(sel.LeadColumn))
        End Sub

        Private Function ClampRow(row As Integer) As Integer
            Return Math.Max(0, Math.Min(row, RowCount - 1))
        End Function

        Private Function ClampColumn(col As Integer) As Integer
            Return Math.Max(0, Math.Min(col, ColumnCount - 1))
        End Function

        Private Sub Data_Changed(sender As Object, e As SheetDataModelEventArgs) Handles _data.Changed
            RowFilter.Invalidate()
            If e.Type = SheetDataModelEventType.CellsUpdated Then
                RaiseEvent CellChanged(Me, New SheetViewEventArgs(e.Row, e.Column))
            Else
                ClampActive()
            End If
            Changed()
        End Sub
    End Class

    Public Class SheetViewModels
        Public ReadOnly Property Selection As New DefaultSheetSelectionModel()
        Public ReadOnly Property Data As DefaultSheetDataModel

        Friend Sub New(data As DefaultSheetDataModel)
            Me.Data = data
        End Sub
    End Class

    ''' <summary>A sheet's cells, or (for the column header) its column labels.</summary>
    Public Class Cells
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _header As Boolean

        Friend Sub New(sheet As SheetView, header As Boolean)
            _sheet = sheet
            _header = header
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(_sheet, row, column, _header)
            End Get
        End Property

        Public Function [Get](row As Integer, column As Integer) As Cell
            Return Item(row, column)
        End Function
    End Class

    ''' <summary>
    ''' One cell. Text and Value follow each other through the cell type (a combo's Value is its
    ''' item's index). A column header cell's Text and Value are the column's Label.
    ''' </summary>
    Public Class Cell
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _row, _column As Integer
        Private ReadOnly _header As Boolean

        Friend Sub New(sheet As SheetView, row As Integer, column As Integer, header As Boolean)
            _sheet = sheet
            _row = row
            _column = column
            _header = header
        End Sub

        Public Property Text As String
            Get
                If _header Then Return If(_sheet.Columns(_column).Label, "")
                Return _sheet.TextAt(_row, _column)
            End Get
            Set(value As String)
                If _header Then
                    _sheet.Columns(_column).Label = value
                    Return
                End If
                value = If(value, "")
                _sheet.Data.SetContent(_row, _column, value, _sheet.GetCellType(_row, _column).ValueFromText(value))
            End Set
        End Property

        Public Property Value As Object
            Get
                If _header Then Return _sheet.Columns(_column).Label
                Dim cd As CellData = _sheet.Data.GetCell(_row, _column, False)
                Return If(cd Is Nothing, Nothing, cd.Value)
            End Get
            Set(value As Object)
                If _header Then
                    _sheet.Columns(_column).Label = If(value Is Nothing, Nothing, CStr(value))
                    Return
                End If
                _sheet.Data.SetContent(_row, _column, _sheet.GetCellType(_row, _column).TextFromValue(value), value)
            End Set
        End Property

        ''' <summary>Color.Empty when not set; the colour moves with its row.</summary>
        Public Property BackColor As Color
            Get
                Dim cd As CellData = _sheet.Data.GetCell(_row, _column, False)
                Return If(cd Is Nothing, Color.Empty, cd.BackColor)
            End Get
            Set(value As Color)
                Dim cd As CellData = _sheet.Data.GetCell(_row, _column, True)
                If cd Is Nothing Then Return
                cd.BackColor = value
                _sheet.Changed()
            End Set
        End Property

        Public Sub ResetBackColor()
            BackColor = Color.Empty
        End Sub

        ''' <summary>The cell's own type; when Nothing the column's applies.</summary>
        Public Property CellType As BaseCellType
            Get
                Dim cd As CellData = _sheet.Data.GetCell(_row, _column, False)
                Return If(cd Is Nothing, Nothing, cd.CellType)
            End Get
            Set(value As BaseCellType)
                Dim cd As CellData = _sheet.Data.GetCell(_row, _column, True)
                If cd Is Nothing Then Return
                cd.CellType = value
                _sheet.Changed()
            End Set
        End Property
    End Class

    Public Class Columns
        Private ReadOnly _sheet As SheetView

        Friend Sub New(sheet As SheetView)
            _sheet = sheet
        End Sub

        Public ReadOnly Property [Default] As New Column()

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return _sheet.ColumnList(index)
            End Get
        End Property

        Public Function [Get](index As Integer) As Column
            Return Item(index)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return _sheet.ColumnCount
            End Get
        End Property
    End Class

    Public Class Column
        ''' <summary>The header text; letters A, B, ... when Nothing.</summary>
        Public Property Label As String
        ''' <summary>In pixels.</summary>
        Public Property Width As Single = 60
        ''' <summary>A locked column cannot be edited, cut into or pasted into.</summary>
        Public Property Locked As Boolean
        Public Property CellType As BaseCellType
        Public Property Resizable As Boolean = True
        ''' <summary>True lets a user filter the rows on this column from its header.</summary>
        Public Property AllowAutoFilter As Boolean
    End Class

    Public Class Rows
        Private ReadOnly _sheet As SheetView

        Friend Sub New(sheet As SheetView)
            _sheet = sheet
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return New Row(_sheet, index)
            End Get
        End Property

        Public Function [Get](index As Integer) As Row
            Return Item(index)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return _sheet.RowCount
            End Get
        End Property
    End Class

    Public Class Row
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _index As Integer

        Friend Sub New(sheet As SheetView, index As Integer)
            _sheet = sheet
            _index = index
        End Sub

        ''' <summary>A locked row cannot be edited; the lock moves with the row.</summary>
        Public Property Locked As Boolean
            Get
                Dim rd As RowData = _sheet.Data.GetRow(_index, False)
                Return rd IsNot Nothing AndAlso rd.Locked
            End Get
            Set(value As Boolean)
                Dim rd As RowData = _sheet.Data.GetRow(_index, True)
                If rd IsNot Nothing Then rd.Locked = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The row filter: each filtered column keeps the text a row must have there. A row is
    ''' filtered in when it matches every filtered column; the grid shows only those rows.
    ''' A user sets a column's filter from its header (FpSpread).
    ''' </summary>
    Public Class HideRowFilter
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _criteria As New Dictionary(Of Integer, String)()
        Private _visible As List(Of Integer)

        Friend Sub New(sheet As SheetView)
            _sheet = sheet
        End Sub

        Public Function IsFiltered(column As Integer) As Boolean
            Return _criteria.ContainsKey(column)
        End Function

        ''' <summary>The rows that pass every column's filter, in order.</summary>
        Public Function GetIntersectedFilteredInRows() As Integer()
            Return VisibleRows().ToArray()
        End Function

        ''' <summary>The rows that some column's filter hides, in order.</summary>
        Public Function GetFilteredOutRowList() As ArrayList
            Dim list As New ArrayList()
            For r As Integer = 0 To _sheet.RowCount - 1
                If Not IsFilteredIn(r) Then list.Add(r)
            Next
            Return list
        End Function

        ''' <summary>The text a column is filtered on, Nothing when it is not filtered.</summary>
        Friend Function Criterion(column As Integer) As String
            Dim value As String = Nothing
            _criteria.TryGetValue(column, value)
            Return value
        End Function

        ''' <summary>Filters a column on a text; Nothing removes its filter.</summary>
        Friend Sub SetFilter(column As Integer, value As String)
            If value Is Nothing Then
                _criteria.Remove(column)
            Else
                _criteria(column) = value
            End If
            Invalidate()
        End Sub

        Friend Sub Clear()
            _criteria.Clear()
            Invalidate()
        End Sub

        Friend Function IsFilteredIn(row As Integer) As Boolean
            For Each criterion As KeyValuePair(Of Integer, String) In _criteria
                If _sheet.TextAt(row, criterion.Key) <> criterion.Value Then Return False
            Next
            Return True
        End Function

        ''' <summary>The rows shown, ascending; kept until the sheet changes.</summary>
        Friend Function VisibleRows() As List(Of Integer)
            If _visible Is Nothing Then
                _visible = New List(Of Integer)(_sheet.RowCount)
                For r As Integer = 0 To _sheet.RowCount - 1
                    If IsFilteredIn(r) Then _visible.Add(r)
                Next
            End If
            Return _visible
        End Function

        Friend Sub Invalidate()
            _visible = Nothing
        End Sub
    End Class

    ''' <summary>The sheets of a grid; adding one lets it tell the grid to repaint.</summary>
    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)

        Private ReadOnly _owner As FpSpread

        Friend Sub New(owner As FpSpread)
            _owner = owner
        End Sub

        Public Sub AddRange(sheets As SheetView())
            For Each sheet As SheetView In sheets
                Add(sheet)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.SheetChanged()
        End Sub
    End Class

End Namespace
