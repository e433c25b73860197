' Toolbar for the sales grid with a single edit action. The edit button, a double-click on a grid
' cell and OpenRow all open the selected deal through the "shop_aukro_deal" form.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Forms.Entity
    Partial Class ShopAukroDealToolbar

        Sub New(Entity As Object, Grid As BasicGridView, Database As Model.Context)
            MyBase.New(Entity, Grid, Database)
            Me.InitializeComponent()
        End Sub

        Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click, Grid.CellDoubleClick
            Helpers.BasicGridViewHelper.EditRelatedForm("shop_aukro_deal", Me.Database, Me.Grid)
        End Sub

        Protected Overrides Sub OpenRow()
            Me.tsbEdit.PerformClick()
        End Sub
    End Class
End Namespace
