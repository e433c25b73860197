' Maps two read models to database tables through Entity Framework annotations. One holds
' per-product quantity totals with an error flag. The other holds ongoing sell-item quantities
' keyed by product and sell.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

Namespace Views
    <Table("v_ui_product_quantity")> _
    Public Class ProductQuantity
        <Key()> Public Property Id As Integer
        Public Property AvailableQuantity As Integer
        Public Property IncomingQuantity As Integer
        Public Property MissingQuantity As Integer
        Public Property OutgoingQuantity As Integer
        Public Property StockQuantity As Integer
        Public Property HasError As Boolean
    End Class

    <Table("view_product_sell_item_quantity_ongoing")> _
    Public Class ProductSellItemQuantityOngoing
        ''' <summary>
        ''' This is a composite key, and Column Order fixes its order as IdProduct then IdSell,
        ''' which Entity Framework requires for multi-column keys.
        ''' </summary>
        <Key(), Column(Order:=0)> Public Property IdProduct As Integer
        <Key(), Column(Order:=1)> Public Property IdSell As Integer
        Public Property DateCreated As Date
        Public Property Confirmed As Boolean

        Public Property Quantity As Integer
    End Class
End Namespace
