' Plain data for a purchase item that can be split by configuration. It holds quantities with and
' without a configuration, enable flags, the configuration rows and the currently selected row.
Imports System.ComponentModel

Namespace ViewModels.Buy
Class ItemWithConfigurationViewModel
    Public Property Title As String
    Public Property Price As Decimal
    Public Property [Date] As Date
    Public Property QuantityWithConfiguration As Integer
    Public Property QuantityWithoutConfiguration As Short
    Public Property ProductEnabled As Boolean
    Public Property BuyEnabled As Boolean
    Public Property SelectedConfiguration As ItemConfigurationRowViewModel
    ''' <summary>
    ''' BindingList raises list-change events, so controls bound to it refresh when rows are added
    ''' or removed.
    ''' </summary>
    Public Property Configuration As BindingList(Of ItemConfigurationRowViewModel)
End Class
End Namespace
