Option Strict Off
Option Explicit On

''' <summary>
''' Sorts ListView rows on one column. Cells that both read as numbers (a trailing "%" allowed)
''' compare as numbers, others as text ignoring case. SortOrder.None leaves the order alone.
''' </summary>
Public Class clsListViewSort
    Implements IComparer

    Public Property SortColumn As Integer
    Public Property Order As SortOrder = SortOrder.None

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim TextX As String = CellText(DirectCast(x, ListViewItem))
        Dim TextY As String = CellText(DirectCast(y, ListViewItem))
        Dim NumX, NumY As Double
        Dim Result As Integer

        If Double.TryParse(TextX.TrimEnd("%"c), NumX) And Double.TryParse(TextY.TrimEnd("%"c), NumY) Then
            Result = NumX.CompareTo(NumY)
        Else
            Result = String.Compare(TextX, TextY, StringComparison.CurrentCultureIgnoreCase)
        End If

        Select Case Order
            Case SortOrder.Ascending : Return Result
            Case SortOrder.Descending : Return -Result
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' A row shorter than the sort column reads as "".
    ''' </summary>
    Private Function CellText(ByVal Item As ListViewItem) As String
        If SortColumn < Item.SubItems.Count Then Return Item.SubItems(SortColumn).Text
        Return ""
    End Function

End Class
