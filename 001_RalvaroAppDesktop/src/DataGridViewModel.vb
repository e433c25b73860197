' Plain data holders for a grid view's saved state: scroll position, sort and column definitions.
' Each column keeps its user layout, meaning its display index and width, in a separate object.
Imports Ralvaro.Model

Friend Class DataGridColumnUserInputViewModel

    Public Property Index As Byte
    Public Property Width As Short

End Class

Friend Class DataGridColumnViewModel

    Public Property Header As String
    Public Property Title As String
    Public Property Type As ViewColumnType
    ''' <summary>
    ''' Nothing means the column has no saved layout, so Load leaves it out of the grid.
    ''' </summary>
    Public Property UserInput As DataGridColumnUserInputViewModel

End Class

Friend Class DataGridViewModel

    Public Property FirstRow As Integer
    Public Property CurrentRow As Integer
    Public Property FirstColumn As Integer
    Public Property SortColumn As String
    Public Property SortOrder As Boolean
    Public Property ColumnCollection As IEnumerable(Of DataGridColumnViewModel)

End Class
