Namespace Comparers
  Class DateComparer
    Inherits ListViewColumnSorter
    Public Sub New(ByVal iColumn As Integer, ByVal ord As Windows.Forms.SortOrder)
      Column = iColumn
      Order = ord
    End Sub

    ''' <summary>
    ''' Converts each item's text in the sort column with Utils.SafeCDate and compares the results
    ''' with Date.Compare, so rows sort by date value rather than by their text.
    ''' </summary>
    Protected Overrides Function CompareItems(ByVal x As ListViewItem, ByVal y As ListViewItem) As Integer
      Return Date.Compare(Utils.SafeCDate(x.SubItems(Column).Text), Utils.SafeCDate(y.SubItems(Column).Text))
    End Function
  End Class

  Class NumericComparer
    Inherits ListViewColumnSorter
    Public Sub New(ByVal iColumn As Integer, ByVal ord As Windows.Forms.SortOrder)
      Column = iColumn
      Order = ord
    End Sub

    ''' <summary>
    ''' Converts both cells with Utils.SafeCDouble and compares the doubles, so "10" sorts after "9"
    ''' rather than before it as text would.
    ''' </summary>
    Protected Overrides Function CompareItems(ByVal x As ListViewItem, ByVal y As ListViewItem) As Integer
      Return Utils.SafeCDouble(x.SubItems(Column).Text).CompareTo(Utils.SafeCDouble(y.SubItems(Column).Text))
    End Function
  End Class

  ''' <summary>
  ''' Only sets the column and order, so the comparison itself is whatever the base
  ''' ListViewColumnSorter provides.
  ''' </summary>
  Class StringComparer
    Inherits ListViewColumnSorter
    Public Sub New(ByVal iColumn As Integer, ByVal ord As Windows.Forms.SortOrder)
      Column = iColumn
      Order = ord
    End Sub
  End Class
End Namespace
