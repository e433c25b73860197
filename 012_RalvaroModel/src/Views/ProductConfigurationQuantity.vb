' Maps rows of v_ui_product_configuration_quantity through data annotations, with one instance per
' product and product configuration pair.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

Namespace Views

    <Table("v_ui_product_configuration_quantity")>
    Public Class ProductConfigurationQuantity

        ''' <summary>
        ''' Composite key: Column Order puts ProductId first and ProductConfigurationId second,
        ''' which is needed when several properties carry Key.
        ''' </summary>
        <Key>
        <Column(Order:=0)>
        Public Property ProductId As Integer
        <Key>
        <Column(Order:=1)>
        Public Property ProductConfigurationId As Integer

        Public Property AvailableQuantity As Integer
        Public Property IncomingQuantity As Integer
        Public Property MissingQuantity As Integer
        Public Property OutgoingQuantity As Integer
        Public Property StockQuantity As Integer
        Public Property HasError As Boolean

    End Class

End Namespace
