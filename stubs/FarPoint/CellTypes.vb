' Stand-in for FarPoint Spread (not served by any registry here): the cell types the project sets.
' A cell type decides how a cell's Text and Value follow each other.

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>What a combo cell's Value holds: the item's index or the item's text.</summary>
    Public Enum EditorValue
        Item
        Index
    End Enum

    ''' <summary>
    ''' Base of the cell types. A plain cell (no cell type) behaves as this: Value is the text,
    ''' Nothing when the text is empty.
    ''' </summary>
    Public MustInherit Class BaseCellType
        Friend Overridable Function ValueFromText(text As String) As Object
            If text = "" Then Return Nothing
            Return text
        End Function

        Friend Overridable Function TextFromValue(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return CStr(value)
        End Function

        ''' <summary>Number cells are drawn right-aligned.</summary>
        Friend Overridable ReadOnly Property RightAligned As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public Class TextCellType
        Inherits BaseCellType
    End Class

    ''' <summary>Value is the number the text holds (Double), Nothing when it holds none.</summary>
    Public Class NumberCellType
        Inherits BaseCellType

        ' Set by the designer; held only.
        Public Property DecimalPlaces As Integer
        Public Property EnableSubEditor As Boolean
        Public Property FixedPoint As Boolean
        Public Property MaximumValue As Double
        Public Property MinimumValue As Double

        Friend Overrides Function ValueFromText(text As String) As Object
            If IsNumeric(text) Then Return CDbl(text)
            Return Nothing
        End Function

        Friend Overrides ReadOnly Property RightAligned As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A drop-down list of Items. Text is the chosen item; Value is its index (EditorValue.Index,
    ''' the default) or its text (EditorValue.Item). Writing either keeps the other in step.
    ''' </summary>
    Public Class ComboBoxCellType
        Inherits BaseCellType

        Private _items As String() = New String() {}

        ''' <summary>The list; Nothing counts as empty.</summary>
        Public Property Items As String()
            Get
                Return _items
            End Get
            Set(value As String())
                _items = If(value, New String() {})
            End Set
        End Property

        ''' <summary>True lets the user type text that is not in Items.</summary>
        Public Property Editable As Boolean
        Public Property EditorValue As EditorValue = EditorValue.Index

        Friend Overrides Function ValueFromText(text As String) As Object
            Dim index As Integer = Array.IndexOf(Items, text)
            If EditorValue = EditorValue.Index AndAlso index >= 0 Then Return index
            Return MyBase.ValueFromText(text)
        End Function

        Friend Overrides Function TextFromValue(value As Object) As String
            If EditorValue = EditorValue.Index AndAlso value IsNot Nothing AndAlso IsNumeric(value) Then
                Dim index As Integer = CInt(value)
                If index >= 0 AndAlso index < Items.Length Then Return Items(index)
            End If
            Return MyBase.TextFromValue(value)
        End Function
    End Class

End Namespace
