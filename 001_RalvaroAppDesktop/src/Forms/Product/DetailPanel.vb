' Shows one product's details, with LoadData binding the product and its database context, filling
' the price and weight editors and wiring their edits back to the product. ReloadData reads the
' stored product, so it needs LoadData first; it re-reads each label's first binding, flags
' negative stock and redraws the price chart.
Imports Ralvaro.App.Desktop.Controls
Imports Ralvaro.Platform.Database
Imports System.Windows.Forms.DataVisualization.Charting

Namespace Forms.Product
Friend Class DetailPanel

    Public Event SuppressReturnRequest()
    Public Event ReleaseReturnRequest()

    Private DB As Context
    Private Product As Ralvaro.Platform.Database.Product

    Public Sub LoadData(Product As Ralvaro.Platform.Database.Product, DB As Context)
        Me.DB = DB
        Me.Product = Product
        BindingSource.DataSource = Product
        PriceTextBox.Value = Product.GetPrice
        WeightPanel.Weight = Product.Weight
        WeightPanel.Unit = Product.WeightUnit
        AddHandler PriceTextBox.Validated, AddressOf PriceTextBox_Validated
        ' These lambdas write to the product passed to this call, not to the field.
        AddHandler WeightPanel.WeightChanged, Sub(Value) Product.Weight = Value
        AddHandler WeightPanel.UnitChanged, Sub(Value) Product.WeightUnit = Value
    End Sub
    Public Sub ReloadData()
        lblLastBuyDate.DataBindings(0).ReadValue()
        lblLastBuyPrice.DataBindings(0).ReadValue()
        lblLastSellDate.DataBindings(0).ReadValue()
        lblLastSellPrice.DataBindings(0).ReadValue()
        lblQuantityOnStock.DataBindings(0).ReadValue()
        lblQuantityToOrder.DataBindings(0).ReadValue()
        lblQuantityOrdered.DataBindings(0).ReadValue()
        lblServisPercentage.DataBindings(0).ReadValue()
        lblTotalBuy.DataBindings(0).ReadValue()
        lblTotalSell.DataBindings(0).ReadValue()

        ' A single child product with stock at -1 is enough to show the error label.
        QuantityErrorLabel.Visible = Product.QuantityStockWithoutConfiguration < 0 OrElse Product.ChildProductCollection.Any(Function(x) x.QuantityStock < 0)

        ' A value of exactly 0.05 keeps the default color; only values above it turn red.
        If Product.ServisPercentage > 0.05 Then
            lblServisPercentage.ForeColor = Color.Red
        Else
            lblServisPercentage.ResetForeColor()
        End If
        ' Both series, "Buy" and "Sell", must already exist in the chart.
        chartPrice.Series("Buy").Points.DataBind(Product.BuyItemCollection, "Date", "Price", "")
        chartPrice.Series("Sell").Points.DataBind(Product.SellItemCollection, "Date", "Price", "")
    End Sub

    Private Sub PriceTextBox_Validated(sender As Object, e As EventArgs)
        ' The price is stored only after validation succeeds, not on every keystroke.
        Product.SetPrice(PriceTextBox.Value, DB)
    End Sub

End Class
End Namespace
