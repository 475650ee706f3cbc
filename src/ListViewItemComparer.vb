''' <summary>
''' Orders ListView items by the text of one subitem column, reading it as an integer, a date or
''' plain text according to DataType. Compare reads the column, order and data type fields at each
''' call, so they must be set before a sort runs. Assigning Column the index it already holds flips
''' the order between Ascending and Descending. A caller can therefore assign the clicked column on
''' each header click and re-sort, so a second click on the same header reverses the list.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer

    Public Enum SortDataType
        Text
        Number
        [Date]
    End Enum

    Private m_column As Integer
    Private m_order As SortOrder
    Private m_dataType As SortDataType
    Private m_columnDataTypes() As SortDataType

    Public Property Column() As Integer
        Set(ByVal Value As Integer)
            ' A different column keeps the current order, and an order of None stays None.
            If m_column = Value Then
                If m_order = SortOrder.Ascending Then
                    m_order = SortOrder.Descending
                ElseIf m_order = SortOrder.Descending Then
                    m_order = SortOrder.Ascending
                End If
            End If
            m_column = Value
        End Set
        Get
            Return m_column
        End Get
    End Property

    Public Property Order() As SortOrder
        Set(ByVal Value As SortOrder)
            m_order = Value
        End Set
        Get
            Return m_order
        End Get
    End Property

    Public Property DataType() As SortDataType
        Set(ByVal Value As SortDataType)
            m_dataType = Value
        End Set
        Get
            Return m_dataType
        End Get
    End Property

    Public WriteOnly Property ColumnDataTypes() As SortDataType()
        Set(ByVal Value As SortDataType())
            m_columnDataTypes = Value
        End Set
    End Property

    Public Sub New(ByVal columnIndex As Integer, ByVal sortOrderValue As SortOrder, ByVal sortType As SortDataType)
        MyBase.New()
        m_column = columnIndex
        m_order = sortOrderValue
        m_dataType = sortType
    End Sub

    Public Sub New()
        MyBase.New()
        ' Column 0 is the item's own text, because SubItems(0) holds it.
        m_column = 0
        m_order = SortOrder.Ascending
        m_dataType = SortDataType.Text
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Select Case m_dataType
            Case SortDataType.Number
                ' Any order other than Ascending, None included, takes the descending branch.
                If m_order = SortOrder.Ascending Then
                    ' Integer.Parse throws on text that is not a whole number. With texts "3" and
                    ' "10", ascending gives 3 - 10 = -7, so the first item sorts before the
                    ' second.
                    Return Integer.Parse(CType(x, ListViewItem).SubItems(m_column).Text) - Integer.Parse(CType(y, ListViewItem).SubItems(m_column).Text)
                Else
                    Return Integer.Parse(CType(y, ListViewItem).SubItems(m_column).Text) - Integer.Parse(CType(x, ListViewItem).SubItems(m_column).Text)
                End If
            Case SortDataType.Date
                If m_order = SortOrder.Ascending Then
                    Return DateTime.Compare(DateTime.Parse(CType(x, ListViewItem).SubItems(m_column).Text), DateTime.Parse(CType(y, ListViewItem).SubItems(m_column).Text))
                Else
                    Return DateTime.Compare(DateTime.Parse(CType(y, ListViewItem).SubItems(m_column).Text), DateTime.Parse(CType(x, ListViewItem).SubItems(m_column).Text))
                End If
            Case Else
                If m_order = SortOrder.Ascending Then
                    ' String.Compare with two arguments is case-sensitive and uses the current
                    ' culture, so "10" sorts before "9".
                    Return String.Compare(CType(x, ListViewItem).SubItems(m_column).Text, CType(y, ListViewItem).SubItems(m_column).Text)
                Else
                    Return String.Compare(CType(y, ListViewItem).SubItems(m_column).Text, CType(x, ListViewItem).SubItems(m_column).Text)
                End If
        End Select
    End Function

End Class
