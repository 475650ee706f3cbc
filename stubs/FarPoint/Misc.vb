' Stand-in for FarPoint Spread (not served by any registry here): event arguments, enums, and the
' designer-only settings (renderers, skins, styles, scroll bar settings), which hold their values
' and change nothing else. Only what the project calls.

Namespace FarPoint.Win

    Public Enum VisualStyles
        Off
    End Enum

End Namespace

Namespace FarPoint.Excel

    ' The project only imports this namespace; this type lets the import resolve.
    Public Enum ExcelSaveFlags
        NoFlagsSet
    End Enum

End Namespace

Namespace FarPoint.Win.Spread

    Public Enum VerticalPosition
        Nearest
    End Enum

    Public Enum HorizontalPosition
        Nearest
    End Enum

    Public Enum CursorType
        Normal
    End Enum

    Public Enum ButtonDrawModes
        CurrentCell
    End Enum

    Public Class SheetViewEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer

        Friend Sub New(row As Integer, column As Integer)
            Me.Row = row
            Me.Column = column
        End Sub
    End Class

    Public Class ClipboardPastingEventArgs
        Inherits EventArgs

        ''' <summary>Set True to stop the paste.</summary>
        Public Property Handled As Boolean
    End Class

    Public Class ClipboardPastedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>Raised while (Row, Column) is still the active cell, before it moves to (NewRow, NewColumn).</summary>
    Public Class LeaveCellEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property NewRow As Integer
        Public ReadOnly Property NewColumn As Integer

        Friend Sub New(row As Integer, column As Integer, newRow As Integer, newColumn As Integer)
            Me.Row = row
            Me.Column = column
            Me.NewRow = newRow
            Me.NewColumn = newColumn
        End Sub
    End Class

    ''' <summary>X and Y are in the grid control's coordinates.</summary>
    Public Class CellClickEventArgs
        Inherits EventArgs

        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property X As Integer
        Public ReadOnly Property Y As Integer

        Friend Sub New(button As MouseButtons, row As Integer, column As Integer, x As Integer, y As Integer)
            Me.Button = button
            Me.Row = row
            Me.Column = column
            Me.X = x
            Me.Y = y
        End Sub
    End Class

    Public Class AutoFilteredColumnEventArgs
        Inherits EventArgs

        Public ReadOnly Property Column As Integer

        Friend Sub New(column As Integer)
            Me.Column = column
        End Sub
    End Class

    ''' <summary>Arguments of ComboSelChange: the cell being edited and its combo box.</summary>
    Public Class EditorNotifyEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property EditingControl As Control

        Friend Sub New(row As Integer, column As Integer, editingControl As Control)
            Me.Row = row
            Me.Column = column
            Me.EditingControl = editingControl
        End Sub
    End Class

    ' Designer-only settings below: they hold their values and change nothing else.

    Public Class DefaultFocusIndicatorRenderer
    End Class

    Public Class DefaultScrollBarRenderer
    End Class

    Public Class SpreadSkin
    End Class

    Public Class DefaultSpreadSkins
        Public Shared ReadOnly Property Classic As New SpreadSkin()
    End Class

    Public Class FpScrollBarButtonCollection
        Public ReadOnly Property Layout As String

        Public Sub New(layout As String)
            Me.Layout = layout
        End Sub
    End Class

    ''' <summary>The settings of a scroll bar; the grid draws its own scroll bars.</summary>
    Public Class ScrollBarSettings
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Name As String
        Public Property Renderer As DefaultScrollBarRenderer
        Public Property TabIndex As Integer
    End Class

    Public Class StyleInfo
        Public Property NoteIndicatorColor As Color
        Public Property Parent As String
    End Class

    ''' <summary>A header or footer area: its style, and for the column header the label cells.</summary>
    Public Class SheetHeader
        Public ReadOnly Property DefaultStyle As New StyleInfo()
        Public ReadOnly Property Cells As Cells
        Public ReadOnly Property Columns As Columns

        Friend Sub New(cells As Cells, columns As Columns)
            Me.Cells = cells
            Me.Columns = columns
        End Sub
    End Class

End Namespace
