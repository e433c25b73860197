' Toolbar for the grid of product_serial_compose rows linked to an entity, where add, edit and
' remove pass the table names, entity, context and grid to BasicGridViewHelper. Editing is reached
' from the edit button, a grid double-click and the base class's row-open event through OpenRow.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Forms.Entity
Partial Friend Class ProductSerialComposeToolbar
    Inherits Toolbar

    Public Sub New(ByVal Entity As Object, ByVal Grid As BasicGridView, ByVal Database As Model.Context)
        MyBase.New(Entity, Grid, Database)
        InitializeComponent()
    End Sub

    Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsbAdd.Click
        Helpers.BasicGridViewHelper.AddRelatedFormSelect("product", "product_serial", "product_serial_compose", Entity, Database, Grid, False)
    End Sub

    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click, Grid.CellDoubleClick
        Helpers.BasicGridViewHelper.EditRelatedForm("product_serial_compose", Database, Grid)
    End Sub

    Private Sub tsbRemove_Click(sender As Object, e As EventArgs) Handles tsbRemove.Click
        Helpers.BasicGridViewHelper.RemoveRelated("product_serial", "product_serial_compose", Entity, Grid, Database, False)
    End Sub

    Protected Overrides Sub OpenRow()
        ' Clicks the edit button so that a row-open takes the same path as a manual edit.
        tsbEdit.PerformClick()
    End Sub
End Class
End Namespace
