Namespace Comparers
  ''' <summary>
  ''' The comparer sorts ListView rows on one subitem column. Set Column and Order before assigning
  ''' it to ListViewItemSorter.
  ''' </summary>
  Class ListViewColumnSorter
    Implements IComparer
    Public Column As Integer
    Public Order As Windows.Forms.SortOrder

    Public Overridable Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

      Dim iRes As Integer

      Dim itemx As ListViewItem = DirectCast(x, ListViewItem)
      Dim itemy As ListViewItem = DirectCast(y, ListViewItem)

      iRes = CompareItems(itemx, itemy)

      ' Only Descending negates the result, so None sorts the same as Ascending.
      If Order = Windows.Forms.SortOrder.Descending Then iRes = iRes * (-1)

      Return iRes
    End Function

    Protected Overridable Function CompareItem(objItem As TreeNode, y As TreeNode) As Integer
      Return 0
    End Function

    Protected Overridable Function CompareItems(ByVal x As ListViewItem, ByVal y As ListViewItem) As Integer
      ' The comparison is String.Compare's culture-sensitive, case-sensitive order. A row with
      ' fewer than Column+1 subitems raises ArgumentOutOfRangeException.
      CompareItems = String.Compare(x.SubItems(Column).Text, y.SubItems(Column).Text)
    End Function

  End Class
End Namespace
