' Shows a product's child products in a grid and lets the user edit one by double-clicking it.
' LoadData binds the grid and creates the controller, and SaveData stores the grid's view.
Imports Ralvaro.Platform.Database
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.Model
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.Platform
Imports Equin.ApplicationFramework

Namespace Forms.Product
Friend Class ConfigurationPanel

    ''' <summary>
    ''' Only assigned in LoadData, so LoadData must run before a row is double-clicked.
    ''' </summary>
    Private Controller As ProductFormController
    Private Model As Ralvaro.Platform.Database.Product

    Public Sub LoadData(ByVal Product As Ralvaro.Platform.Database.Product, ByVal DB As Ralvaro.Model.Context)
        'Init
        Controller = New App.Desktop.Controllers.Form.ProductFormController(DB)

        'Rows
        ConfigurationBGV.ViewProvider = New RalvaroViewProvider
        ConfigurationBGV.AutoGenerateColumns = False
        ' Wraps the product's child collection, so the grid lists and edits those child products
        ' themselves.
        ConfigurationBGV.DataSource = New BindingListView(Of Ralvaro.Platform.Database.Product)(Product.ChildProductCollection)
        ConfigurationBGV.LoadView()

    End Sub

    Public Sub SaveData()
        ConfigurationBGV.SaveView()
    End Sub

    Private Sub ConfigurationBGV_CellMouseDoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ConfigurationBGV.CellMouseDoubleClick
        Dim SelectedEntity = BasicGridViewHelper.GetSelectedEntity(Of Ralvaro.Platform.Database.Product)(ConfigurationBGV)
        If Not SelectedEntity Is Nothing Then
            ' The grid is refreshed only when the dialog returns OK.
            If Controller.ShowDialog(SelectedEntity) = DialogResult.OK Then
                ConfigurationBGV.RefreshView()
                ' After the refresh, the edited product is selected again.
                BasicGridViewHelper.SelectEntity(ConfigurationBGV, SelectedEntity)
            End If
        End If
    End Sub

End Class
End Namespace
