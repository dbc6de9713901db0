''' <summary>
''' Orders the rows of a ListView by the text of one column; two numbers compare by value, so card
''' 10 comes after card 9.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer

    Private ReadOnly col As Integer

    Public Sub New(ByVal column As Integer)
        col = column
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim strX As String = CType(x, ListViewItem).SubItems(col).Text
        Dim strY As String = CType(y, ListViewItem).SubItems(col).Text
        If IsNumeric(strX) And IsNumeric(strY) Then
            Return Val(strX).CompareTo(Val(strY))
        End If
        Return String.Compare(strX, strY)
    End Function
End Class
