' Configures the sequence list for payment types: Initialize binds it to the payment types tracked
' by the database context and stores the panels, and IsEntityUsed then reads them to decide
' whether a payment type is in use.
Imports System.Windows.Forms
Imports Ralvaro.Platform.Database
Imports System.Linq
Imports System.Data.Entity
Imports Ralvaro.App.Desktop.Helpers

Namespace Forms.Setting.Order
    Friend Class PaymentListControl
        Inherits SequenceListControl(Of PaymentType)
        Private OrderPanel As SellPanel
        Private ExternalPanel As ExternalPanel
        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "order_payment"
            End Get
        End Property
        Protected Overrides ReadOnly Property DisplayMember As String
            Get
                Return "Value"
            End Get
        End Property
        Protected Overrides ReadOnly Property EntityUsedMessage As String
            Get
                Return "Způsob platby nelze smazat, existuje objednávka s tímto způsobem platby."
            End Get
        End Property
        Public Overloads Sub Initialize(OrderPanel As SellPanel, ExternalPanel As ExternalPanel, DB As Ralvaro.Platform.Database.Context)
            ' Local holds the tracked entities, including unsaved additions, and ToBindingList
            ' keeps the shown list in step with it.
            Initialize(New Equin.ApplicationFramework.BindingListView(Of Ralvaro.Platform.Database.PaymentType)(DB.PaymentType.Local.ToBindingList), DB)
            Me.OrderPanel = OrderPanel
            Me.ExternalPanel = ExternalPanel
        End Sub
        Public Overrides Function IsEntityUsed(Entity As Ralvaro.Platform.Database.PaymentType) As Boolean
            ' OrElse skips the order count query when the external panel already has this payment
            ' type selected.
            Return ExternalPanel.OrderPaymentComboBox.SelectedItem Is Entity OrElse DB.Sell.Where(Function(O) O.IdPayment = Entity.Id).Count > 0
        End Function
    End Class
End Namespace
