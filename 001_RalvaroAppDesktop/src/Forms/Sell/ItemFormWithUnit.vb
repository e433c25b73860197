' Edits a sell item inside a form that passes toolbar clicks and price control changes out as
' events, so the handler decides what to change. On load it shows the shop button only when the
' item has deals, fills the price control from ViewModel.Price and loads the serial panel, which
' is saved again on every close. ViewModel has to be assigned before the form loads, and
' DataSource must hold a SellItem, or the casts fail.
Imports Ralvaro.App.Desktop.Controls
Imports Ralvaro.Platform.Database

Namespace Forms.Sell
Friend Class ItemFormWithUnit
    Implements IForm(Of Ralvaro.App.Desktop.ViewModels.Sell.ItemWithUnitViewModel)

    Public Event UnitAddRequest(ByVal Sender As ItemFormWithUnit)
    Public Event UnitEditRequest(ByVal Sender As ItemFormWithUnit, ByVal ViewModel As Ralvaro.App.Desktop.ViewModels.Sell.ItemUnitRowViewModel)
    Public Event UnitRemoveRequest(ByVal Sender As ItemFormWithUnit, ByVal ViewModel As Ralvaro.App.Desktop.ViewModels.Sell.ItemUnitRowViewModel)

    Public Event ProductRequest(ByVal Sender As ItemFormWithUnit, ByVal e As System.EventArgs)
    Public Event SellRequest(ByVal Sender As ItemFormWithUnit, ByVal e As System.EventArgs)
    Public Event ShopAukroRequest(ByVal Sender As ItemFormWithUnit, ByVal e As System.EventArgs)

    ''' <summary>
    ''' The three price events re-raise the PriceControl's requests with this form as sender, so a
    ''' handler of the form never subscribes to the inner control.
    ''' </summary>
    Public Event PriceChangeRequest(ByVal Sender As ItemFormWithUnit, ByVal e As System.EventArgs, ByVal Value As Decimal)
    Public Event VatInclusionChangeRequest(ByVal Sender As ItemFormWithUnit, ByVal e As System.EventArgs, ByVal Price As Decimal, ByVal IsVatIncluded As Boolean)
    Public Event VatRateChangeRequest(ByVal Sender As ItemFormWithUnit, ByVal e As System.EventArgs, ByVal Price As Decimal, ByVal Value As Byte)
    Public Property ViewModel As Ralvaro.App.Desktop.ViewModels.Sell.ItemWithUnitViewModel Implements IForm(Of Ralvaro.App.Desktop.ViewModels.Sell.ItemWithUnitViewModel).ViewModel

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The cast throws if DataSource is not a SellItem; the shop button appears only when the
        ' item's deal collection has at least one entry.
        tsbShopAukro.Visible = CType(Me.DataSource, SellItem).IntegrationAukroDealCollection.Any
        tsbParameter.Visible = False
        PriceControl.LoadViewModel(ViewModel.Price)
        SerialPanel.LoadSerial(Me, False, "sell_item", "product_serial_usage", "product")
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Enter : tsbOK.PerformClick()
            Case System.Windows.Forms.Keys.Escape : tsbCancel.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Runs on every close, whether through OK, Cancel or the window's own close, so serial panel
    ''' changes are saved even when the dialog is cancelled.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SerialPanel.SaveSerial()
    End Sub

    Private Sub tsbOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOK.Click
        ' Moving focus away from the active control lets it commit its pending edit before the
        ' data source is read.
        ProcessTabKey(False)
        ' With QuantityWithoutUnit of 2, the user is warned about items lacking serial numbers;
        ' answering No leaves DialogResult unset and the form stays open.
        If CType(DataSource, SellItem).QuantityWithoutUnit > 0 Then
            If MessageBox.Show("Ve formuláři zůstaly položky bez seriových čísel. Opravdu si přejete nákup uložit?", "Položky bez seriových čísel", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancel.Click
        ProcessTabKey(False)
        ' The form closes with Cancel only when AcceptChanges returns True; otherwise it stays
        ' open.
        If Common.AcceptChanges(Database) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub tsbProduct_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbProduct.Click
        RaiseEvent ProductRequest(Me, e)
    End Sub

    Private Sub tsbShopAukro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbShopAukro.Click
        RaiseEvent ShopAukroRequest(Me, e)
    End Sub

    ''' <summary>
    ''' Shared by the title and quantity boxes; sender is an Object, so SelectAll is resolved at run
    ''' time on whichever box got focus.
    ''' </summary>
    Private Sub txtTitle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.GotFocus, txtQuantity.GotFocus
        sender.SelectAll()
    End Sub

    Private Sub tsbParameter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbParameter.Click
        ' A new controller is built on each click and shares this form's Database.
        Dim Controller As New Controllers.Order.ParameterController(Database)
        Controller.Edit(CType(Me.DataSource, SellItem))
    End Sub

    Private Sub PriceControl_ValueChangeRequest(ByVal Sender As PriceControl, ByVal e As System.EventArgs, ByVal Value As Decimal) Handles PriceControl.ValueChangeRequest
        RaiseEvent PriceChangeRequest(Me, e, Value)
    End Sub

    Private Sub PriceControl_VatInclusionChangeRequest(ByVal Sender As PriceControl, ByVal e As System.EventArgs, ByVal Price As Decimal, ByVal IsVatIncluded As Boolean) Handles PriceControl.VatInclusionChangeRequest
        RaiseEvent VatInclusionChangeRequest(Me, e, Price, IsVatIncluded)
    End Sub

    Private Sub PriceControl_VatRateChangeRequest(ByVal Sender As PriceControl, ByVal e As System.EventArgs, ByVal Price As Decimal, ByVal Value As Byte) Handles PriceControl.VatRateChangeRequest
        RaiseEvent VatRateChangeRequest(Me, e, Price, Value)
    End Sub
End Class
End Namespace
