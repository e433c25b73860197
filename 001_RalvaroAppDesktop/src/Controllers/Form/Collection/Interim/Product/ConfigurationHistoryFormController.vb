' Lists the buy and sell lines that used one product configuration as history rows, and opens the
' matching buy or sell item editor for a selected row. GetModel collects the sell and buy item
' configurations of Source into a single list. The interface-typed GetViewModel then sends each
' entry to a buy or sell overload. That overload fills in the date, quantity, source label and
' title before Mapper gets the row. The constructor creates both item editors once, and every edit
' reuses them.
Imports Ralvaro.Platform.Database
Imports Ralvaro.App.Desktop.ViewModels.Product.Configuration

Namespace Controllers.Form.Collection.Interim.Product
    Friend Class ConfigurationHistoryFormController
        Inherits InterimCollectionFormController(Of ProductConfiguration, ITradeItemConfiguration, HistoryRowViewModel)

        Private ReadOnly BuyItemController As Form.Buy.ItemWithConfigurationFormController
        Private ReadOnly SellItemController As Form.Sell.ItemWithConfigurationFormController

        '=============================================================================='
        Public Sub New(DB As Context)
            MyBase.New(DB)

            BuyItemController = New Form.Buy.ItemWithConfigurationFormController(DB)
            SellItemController = New Form.Sell.ItemWithConfigurationFormController(DB)
        End Sub

        '=============================================================================='
        Protected Overrides ReadOnly Property Text As String
            Get
                Return $"Historie konfigurace zboží"
            End Get
        End Property

        '=============================================================================='
        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "product_configuration_history"
            End Get
        End Property

        '=============================================================================='
        Protected Overrides Function GetModel() As ICollection(Of ITradeItemConfiguration)
            ' The empty list only seeds the chain so that both Union calls work over the shared
            ' interface type. Union also drops duplicate entries under their default equality.
            Dim BuySellItemList = New List(Of ITradeItemConfiguration)

            Dim SellItemList = Source.SellItemConfiguration
            ' Sell configurations are added before buy ones, so they come first in the resulting
            ' order.
            Dim UnionSell = BuySellItemList.Union(SellItemList)

            Dim BuyItemList = Source.BuyItemConfiguration
            Dim Union = UnionSell.Union(BuyItemList)

            ' ToList runs the deferred Union chain once and hands the base class a concrete
            ' collection.
            Return Union.ToList

        End Function

        '=============================================================================='
        Protected Overrides Function GetViewModel(Model As ITradeItemConfiguration) As HistoryRowViewModel
            ' Only the two known implementations can be shown, and any other type throws.
            If TypeOf (Model) Is BuyItemConfiguration Then
                Return GetViewModel(CType(Model, BuyItemConfiguration))

            ElseIf TypeOf (Model) Is SellItemConfiguration Then
                Return GetViewModel(CType(Model, SellItemConfiguration))

            Else
                Throw New NotImplementedException

            End If

        End Function

        '=============================================================================='
        Private Overloads Function GetViewModel(Model As BuyItemConfiguration) As HistoryRowViewModel
            ' Buy rows take their date and title from the parent buy item and are labelled
            ' "Nákup".
            Dim ViewModel As New HistoryRowViewModel With {
                .Id = Model.Id,
                .Date = Model.BuyItem.Date,
                .Quantity = Model.Quantity,
                .Source = "Nákup",
                .Title = Model.BuyItem.Title
            }

            Mapper.SetViewModel(Model, ViewModel)
            Return ViewModel
        End Function

        '=============================================================================='
        Private Overloads Function GetViewModel(Model As SellItemConfiguration) As HistoryRowViewModel
            ' Sell rows mirror the buy overload but read from the parent sell item and are
            ' labelled "Prodej".
            Dim ViewModel As New HistoryRowViewModel With {
                .Id = Model.Id,
                .Date = Model.SellItem.Date,
                .Quantity = Model.Quantity,
                .Source = "Prodej",
                .Title = Model.SellItem.Title
            }

            Mapper.SetViewModel(Model, ViewModel)
            Return ViewModel
        End Function

        '=============================================================================='
        Private Sub AddButton_Click(sender As Object, e As EventArgs)

        End Sub

        '=============================================================================='
        Private Sub EditButton_Click(sender As Object, e As EventArgs)
            ' Editing opens the editor for the whole parent buy or sell item, not just the
            ' configuration. A selection of any other type does nothing.
            Dim Model = GetSelectedEntity()

            If TypeOf (Model) Is BuyItemConfiguration Then
                BuyItemController.ShowDialog(CType(Model, BuyItemConfiguration).BuyItem)

            ElseIf TypeOf (Model) Is SellItemConfiguration Then
                SellItemController.ShowDialog(CType(Model, SellItemConfiguration).SellItem)

            End If
        End Sub

        '=============================================================================='
        Private Sub RemoveButton_Click(sender As Object, e As EventArgs)

        End Sub
    End Class
End Namespace
