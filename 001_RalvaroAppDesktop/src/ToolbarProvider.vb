' Base for classes that build the tool strips for a named grid view, sharing the grid and a
' row-open flag with subclasses.
Imports System.Windows.Forms

Public MustInherit Class ToolbarProvider

    Public MustOverride Function GetToolbars(ByVal ViewName As String) As List(Of ToolStrip)

    Protected Property Grid As DataGridView

    Protected Property AllowRowOpen As Boolean

    Public Sub New(ByVal Grid As DataGridView, ByVal AllowRowOpen As Boolean)
        Me.Grid = Grid
        Me.AllowRowOpen = AllowRowOpen
    End Sub

End Class
