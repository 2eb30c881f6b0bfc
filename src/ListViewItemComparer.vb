''' <summary>
''' Orders ListViewItems by the text of one column, ascending or descending.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer

    Private ReadOnly column As Integer
    Private ReadOnly ascending As Boolean

    Public Sub New(column As Integer, ascending As Boolean)
        Me.column = column
        Me.ascending = ascending
    End Sub

    Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
        Dim result As Integer = String.Compare(CType(x, ListViewItem).SubItems(column).Text, CType(y, ListViewItem).SubItems(column).Text)
        Return If(ascending, result, -result)
    End Function
End Class
