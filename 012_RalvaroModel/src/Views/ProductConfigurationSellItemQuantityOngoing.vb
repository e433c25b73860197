' Maps rows of view_product_configuration_sell_item_quantity_ongoing, linking a product
' configuration to a sell with its quantity, creation date and confirmed flag.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

Namespace Views

    <Table("view_product_configuration_sell_item_quantity_ongoing")>
    Public Class ProductConfigurationSellItemQuantityOngoing

        ''' <summary>
        ''' The key is the configuration and sell pair, so IdProduct does not identify a row.
        ''' </summary>
        <Key>
        <Column(Order:=0)>
        Public Property IdProductConfiguration As Integer

        <Key>
        <Column(Order:=1)>
        Public Property IdSell As Integer
        Public Property IdProduct As Integer

        Public Property DateCreated As DateTime
        Public Property Confirmed As Boolean

        Public Property Quantity As Integer

    End Class

End Namespace
