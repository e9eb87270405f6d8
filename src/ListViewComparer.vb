''' <summary>
''' Sorts a ListView on one column: as numbers or dates when both texts are, else as text.
''' </summary>
Public Class ListViewComparer
    Implements IComparer

    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder

    Public Sub New(ByVal ColumnNumber As Integer, ByVal SortOrder As SortOrder)
        m_ColumnNumber = ColumnNumber
        m_SortOrder = SortOrder
    End Sub

    ''' <summary>
    ''' Numbers are tried first, then dates; a pair is compared that way only when both texts parse.
    ''' So "9" sorts before "10" as numbers, although "10" comes first as text, and "5" against
    ''' "abc" falls back to text. Descending just flips the sign.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim sX As String = ColumnText(CType(x, ListViewItem))
        Dim sY As String = ColumnText(CType(y, ListViewItem))
        Dim nResult As Integer
        Dim dX, dY As Double
        Dim tX, tY As Date

        If Double.TryParse(sX, dX) And Double.TryParse(sY, dY) Then
            nResult = dX.CompareTo(dY)
        ElseIf Date.TryParse(sX, tX) And Date.TryParse(sY, tY) Then
            nResult = tX.CompareTo(tY)
        Else
            nResult = String.Compare(sX, sY)
        End If

        If m_SortOrder = SortOrder.Descending Then nResult = -nResult
        Return nResult
    End Function

    Private Function ColumnText(ByVal item As ListViewItem) As String
        ' A column index past the item's subitems gives "", which parses as neither number nor
        ' date, so such items sort as text.
        If m_ColumnNumber < item.SubItems.Count Then Return item.SubItems(m_ColumnNumber).Text
        Return ""
    End Function

End Class
