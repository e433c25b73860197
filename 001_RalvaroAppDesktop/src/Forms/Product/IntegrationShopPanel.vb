' Shows a product's shop-integration records in a grid and lets the user open the selected
' record's product page on the storefront or in the shop's admin panel. LoadData must run first,
' because it stores the database context and product that the click handlers read. SaveData
' persists only the grid's view settings.
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Integration.PrestaShop
Imports Equin.ApplicationFramework
Imports Newtonsoft.Json

Namespace Forms.Product
Class IntegrationShopPanel

    Dim DB As Context
    Dim Product As Ralvaro.Platform.Database.Product

    Public Event SuppressReturnRequest()
    Public Event ReleaseReturnRequest()

    Public Sub LoadData(ByVal Product As Ralvaro.Platform.Database.Product, ByVal DB As Context)

        Me.DB = DB
        Me.Product = Product

        ShopOpenCartDGV.ViewProvider = New RalvaroViewProvider
        ShopOpenCartDGV.AutoGenerateColumns = False
        ' The grid is bound to the product's own collection through a BindingListView, which gives
        ' it sortable, filterable rows.
        ShopOpenCartDGV.DataSource = New BindingListView(Of IntegrationShopProduct)(Product.IntegrationShopProductCollection)
        ShopOpenCartDGV.LoadView()

    End Sub

    Public Sub SaveData()

        ShopOpenCartDGV.SaveView()
    End Sub

    Private Sub CustomerViewButton_Click(sender As Object, e As EventArgs) Handles CustomerViewButton.Click

        ' Nothing happens when no row is selected or when the shop id has no matching record.
        Dim IntegrationShopProduct = BasicGridViewHelper.GetSelectedEntity(Of IntegrationShopProduct)(ShopOpenCartDGV)

        If IntegrationShopProduct IsNot Nothing Then
            Dim Shop = DB.IntegrationShop.Find(IntegrationShopProduct.ShopId)

            If Shop IsNot Nothing Then
                ' Domain is prefixed exactly as stored, so it needs a trailing slash; the row's Id
                ' is used as the storefront's product id.
                Process.Start(String.Format("{0}index.php?id_product={1}&rewrite=product&controller=product", Shop.Domain, IntegrationShopProduct.Id))
            End If
        End If
    End Sub

    Private Sub AdminViewButton_Click(sender As Object, e As EventArgs) Handles AdminViewButton.Click

        Dim IntegrationShopProduct = BasicGridViewHelper.GetSelectedEntity(Of IntegrationShopProduct)(ShopOpenCartDGV)

        If IntegrationShopProduct IsNot Nothing Then
            Dim Shop = DB.IntegrationShop.Find(IntegrationShopProduct.ShopId)

            If Shop IsNot Nothing Then
                ' The admin address comes from the shop's JSON configuration; if that address is
                ' missing, no page opens.
                Dim Configuration As PrestaShopConfiguration = JsonConvert.DeserializeObject(Of PrestaShopConfiguration)(Shop.Configuration)
                If Configuration IsNot Nothing Then
                    If Not String.IsNullOrEmpty(Configuration.AdminUrl) Then
                        Process.Start(String.Format("{0}index.php/sell/catalog/products/{1}", Configuration.AdminUrl, IntegrationShopProduct.Id))
                    End If
                End If
            End If
        End If
    End Sub

End Class
End Namespace
