' Replacement for TSSIFL.UIControl of the maker's TSSIFL library (not available).
Namespace UIControl
    Public Class TListView
        Inherits ListView
    End Class

    ''' <summary>Orders list items by one column's text, numbers as numbers.</summary>
    Public Class ListViewItemComparer
        Implements IComparer

        Private ReadOnly _column As Integer
        Private ReadOnly _order As SortOrder

        Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
            _column = column
            _order = order
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim a As String = CType(x, ListViewItem).SubItems(_column).Text
            Dim b As String = CType(y, ListViewItem).SubItems(_column).Text
            Dim na, nb As Double, result As Integer
            If Double.TryParse(a, na) AndAlso Double.TryParse(b, nb) Then
                result = na.CompareTo(nb)
            Else
                result = String.Compare(a, b)
            End If
            Return If(_order = SortOrder.Descending, -result, result)
        End Function
    End Class
End Namespace
