' Manages the list of order statuses and edits each one in a StatusForm dialog instead of through
' the base class's sequence helpers. Add, copy and edit all build a StatusViewModel from the
' entity, show the dialog, and on OK copy the view model back. A new entity joins the context only
' when its dialog is accepted. IsEntityUsed reports a status as used while a settings panel
' selects it, an order refers to it, or another status names it as its status-after-pay.
Imports Ralvaro.App.Desktop.Forms.App
Imports Ralvaro.App.Desktop.Forms.Sell
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.ViewModels.Sell
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Database.Context
Imports WinFormToolkit
Imports Ralvaro.App.Forms
Imports System.Data.Entity

Namespace Forms.Setting.Order
    Friend Class StatusListControl
        Inherits SequenceListControl(Of SellStatus)
        Private Model As SellStatus
        Private OrderPanel As SellPanel
        Private ExternalPanel As ExternalPanel
        Private ShopAukroPanel As ShopAukroPanel
        Private ReadOnly ViewModelMapper As New ViewModelMapper(Of SellStatus, StatusViewModel)
        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "sell_status"
            End Get
        End Property
        Protected Overrides ReadOnly Property DisplayMember As String
            Get
                Return "Value"
            End Get
        End Property
        Protected Overrides ReadOnly Property EntityUsedMessage As String
            Get
                Return "Stav nelze smazat, existuje objednávka s tímto stavem nebo stav je používán při importu z Aukro.cz."
            End Get
        End Property
        Public Overloads Sub Initialize(OrderPanel As SellPanel, ExternalPanel As ExternalPanel, ShopAukroPanel As ShopAukroPanel, DB As Ralvaro.Platform.Database.Context)
            Initialize(New Equin.ApplicationFramework.BindingListView(Of SellStatus)(DB.SellStatus.Local.ToBindingList), DB)
            Me.OrderPanel = OrderPanel
            Me.ExternalPanel = ExternalPanel
            Me.ShopAukroPanel = ShopAukroPanel
        End Sub
        Protected Overrides Sub AddButton_Click(sender As Object, e As EventArgs)
            ' DbSet.Create only builds an instance and does not attach it, so a cancelled dialog
            ' leaves nothing in the context.
            Model = DB.SellStatus.Create() : Common.SetSequenceNumber("sell_status", Model, DB) : Add(Model, ListBox)
        End Sub
        Protected Overrides Sub CopyButton_Click(sender As Object, e As EventArgs)
            Dim Entity = Helpers.ListBoxHelper.GetSelectedEntity(ListBox)
            If Entity IsNot Nothing Then
                Dim NewEntity = DB.SellStatus.Create() : NewEntity.Load("sell_status", Entity, DB) : Add(NewEntity, ListBox)
            End If
        End Sub
        Protected Overrides Sub EditButton_Click(sender As Object, e As EventArgs)
            Model = ListBoxHelper.GetSelectedEntity(ListBox) : If Model Is Nothing Then Exit Sub
            ' StoreChanges is paired with CancelChanges on OK and with RevertChanges on cancel, so
            ' each edit ends with one of those two calls.
            DB.StoreChanges()
            Using Form As New StatusForm With {.ViewModel = GetViewModel(Model)}
            If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Refresh resets the BindingListView so the list box shows the edited title, and
                ' re-selecting keeps the edited status highlighted.
                SaveViewModel(Form.ViewModel, Model) : DB.CancelChanges() : CType(ListBox.DataSource, Equin.ApplicationFramework.BindingListView(Of SellStatus)).Refresh() : ListBoxHelper.SelectEntity(Model, ListBox)
            Else
                DB.RevertChanges()
            End If
            End Using
        End Sub
        Public Overrides Function IsEntityUsed(Status As SellStatus) As Boolean
            Dim IsStatusAfterPay As Boolean
            ' Only statuses loaded into the context are scanned, and the loop stops at the first
            ' one whose status-after-pay is this status.
            For Each Item In DB.SellStatus.Local
                If Item.StatusAfterPay Is Status Then IsStatusAfterPay = True : Exit For
            Next
            ' AndAlso binds tighter than Or, so the Aukro selection counts only while that combo
            ' box is enabled. The other terms use non-short-circuit Or, so the order count query
            ' runs on every call.
            Return ExternalPanel.OrderStatusComboBox.SelectedItem Is Status Or ShopAukroPanel.cbOrderStateNewItem.Enabled AndAlso
                ShopAukroPanel.cbOrderStateNewItem.SelectedItem Is Status Or OrderPanel.cbOrderCompletePrePay.SelectedItem Is Status Or OrderPanel.cbOrderCompletePostpay.SelectedItem Is Status Or DB.Sell.Where(Function(O) O.IdStatus = Status.Id).Count > 0 Or IsStatusAfterPay
        End Function
        Private Function GetViewModel(Model As SellStatus) As StatusViewModel
            ViewModelMapper.Clear()
            ' Color is stored as an ARGB integer: opaque red is -65536 (&HFFFF0000), and FromArgb
            ' and ToArgb convert it both ways. OrderStates is a database query, so unsaved
            ' statuses are not offered.
            Dim Result As New StatusViewModel With {.Title = Model.Value, .Confirmed = Model.Confirmed, .Final = Model.Final, .ReadyToSend = Model.ReadyToSend, .Sent = Model.Sent, .OutOfStock = Model.OutOfStock, .AllowImport = Model.ImportAllow,
                .AllowPayment = Model.PaymentAllow, .Color = Color.FromArgb(Model.Color), .OrderStatusAfterPay = Model.StatusAfterPay, .OrderStates = DB.SellStatus.OrderBy(Function(x) x.Sequence).ToList}
            ViewModelMapper.SetViewModel(Model, Result)
            Return Result
        End Function
        Private Sub Add(Model As SellStatus, ListBox As ListBox)
            Using Form As New StatusForm With {.ViewModel = GetViewModel(Model)}
            If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Adding to the underlying binding list adds the entity to DbSet.Local, which
                ' Entity Framework tracks as Added.
                SaveViewModel(Form.ViewModel, Model) : CType(ListBox.DataSource, Equin.ApplicationFramework.BindingListView(Of SellStatus)).DataSource.Add(Model) : ListBoxHelper.SelectEntity(Model, ListBox)
            End If
            End Using
        End Sub
        Private Sub SaveViewModel(ViewModel As StatusViewModel, Model As SellStatus)
            ' Mirrors GetViewModel field by field, so a property added to one must be added to the
            ' other or edits will not round-trip.
            With ViewModel
                Model.Value = .Title : Model.Confirmed = .Confirmed : Model.Final = .Final : Model.ReadyToSend = .ReadyToSend : Model.Sent = .Sent
                Model.OutOfStock = .OutOfStock : Model.ImportAllow = .AllowImport : Model.PaymentAllow = .AllowPayment : Model.Color = .Color.ToArgb
                Model.StatusAfterPay = .OrderStatusAfterPay
            End With
        End Sub
    End Class
End Namespace
