' Apoio.UI.ListViewColumnSorter: sorts a ListView by the clicked column (numbers and dates by value,
' otherwise as text), ascending or descending.
Namespace Apoio.UI

    ''' <summary>
    ''' Each comparison picks one kind for both texts: numbers first, then dates, otherwise
    ''' culture-aware text ignoring case. For example, "10" and "9" compare as numbers, so 10 sorts
    ''' after 9, whereas as text "10" would sort first.
    ''' </summary>
    Public Class ListViewColumnSorter
        Implements IComparer

        Public Property SortColumn As Integer = 0
        Public Property Order As SortOrder = SortOrder.None

        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            ' With None, every pair is equal.
            If Order = SortOrder.None Then Return 0
            Dim a As String = TextoDaColuna(CType(x, ListViewItem))
            Dim b As String = TextoDaColuna(CType(y, ListViewItem))
            Dim resultado As Integer
            Dim numA, numB As Double
            Dim dataA, dataB As Date
            ' Both texts must parse. If only one is a number, the pair falls through to the date
            ' test and then to text.
            If Double.TryParse(a, numA) AndAlso Double.TryParse(b, numB) Then
                resultado = numA.CompareTo(numB)
            ElseIf Date.TryParse(a, dataA) AndAlso Date.TryParse(b, dataB) Then
                resultado = dataA.CompareTo(dataB)
            Else
                resultado = String.Compare(a, b, StringComparison.CurrentCultureIgnoreCase)
            End If
            ' Descending only negates the ascending result.
            Return If(Order = SortOrder.Descending, -resultado, resultado)
        End Function

        Private Function TextoDaColuna(item As ListViewItem) As String
            ' An item with fewer subitems than SortColumn gives empty text, which parses as
            ' neither number nor date and so is compared as text.
            If SortColumn < item.SubItems.Count Then Return item.SubItems(SortColumn).Text
            Return ""
        End Function
    End Class

End Namespace
