''' <summary>
''' Holds one grid view's saved state: scroll and row positions, sort column, sort direction with
''' True meaning ascending, and the columns.
''' </summary>
Public Class GridViewSetting
    Public Property Name As String = ""
    Public Property FirstRow As Integer = 0
    Public Property CurrentRow As Integer = 0
    Public Property FirstColumn As Integer = 0
    Public Property SortColumn As String = ""
    Public Property SortOrder As Boolean = True
    Public Property Columns As New List(Of DataGridViewColumn)
End Class
