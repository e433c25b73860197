' Helpers for a payment form that links a Payment to an order (Sell). Each change to the link goes
' through Initialize, which rewrites the order labels and toolbar states. Controls are looked up
' by name with a recursive Controls.Find, so the form must contain every named control and menu
' item. First throws if one is missing. ShowOrder edits the order in a separate context and then
' reloads it into the form's context.
Imports Ralvaro.App.Desktop.Forms

Imports Ralvaro.Platform.Database

Namespace Helpers.Form
Public Class PaymentHelper
    Public Shared Sub ChooseOrder(ByVal Form As Ralvaro.App.Desktop.BindingForm, ByVal Payment As Payment, ByVal DB As Ralvaro.Model.Context)
        ' Acts as a toggle: with no order linked the user picks one, and with an order linked the
        ' link is cleared.
        With Payment
            If .Sell Is Nothing Then
                Dim Selected = New SelectForm("sell", DB, Nothing).GetSelectedEntity()
                If Selected IsNot Nothing Then
                    ' Load fills the payment from the picked sell; cancelling the picker leaves
                    ' the payment unchanged.
                    Payment.Load("sell", Selected, DB)
                End If
            Else
                .Sell = Nothing
            End If
        End With
        Initialize(Form, Payment, DB)
    End Sub

    Public Shared Sub Initialize(ByVal Form As Ralvaro.App.Desktop.BindingForm, ByVal Payment As Payment, ByVal DB As Ralvaro.Model.Context)
        ' Order labels are filled first, then the buttons are enabled from the same Sell and
        ' Invoice state.
        LoadOrder(Form, Payment)
        LoadPayment(Form, Payment)
    End Sub

    ''' <summary>
    ''' Both Sell and Invoice are cleared.
    ''' </summary>
    Public Shared Sub NotPair(ByVal Form As Ralvaro.App.Desktop.BindingForm, ByVal Payment As Payment, ByVal DB As Ralvaro.Model.Context)
        ' With both links now Nothing, Initialize clears the labels and disables both toolbar
        ' items.
        Payment.Sell = Nothing
        Payment.Invoice = Nothing
        Initialize(Form, Payment, DB)
    End Sub

    Public Shared Sub ShowOrder(ByVal Form As Ralvaro.App.Desktop.BindingForm, ByVal Payment As Payment, ByVal DB As Ralvaro.Model.Context)
        If Payment.Sell IsNot Nothing Then
            ' The order is edited in its own context and found by Id there. SaveChanges commits
            ' only that context, leaving unsaved changes in DB untouched.
            Using Database As New RalvaroContext
                Dim SellController = New Controllers.Form.SellFormController(Database)
                If SellController.ShowDialog(Database.Sell.Find(Payment.Sell.Id)) = DialogResult.OK Then
                    Database.SaveChanges()
                    ' Reload brings the saved values into DB's copy of the Sell before the labels
                    ' are refreshed.
                    DB.Entry(Payment.Sell).Reload()
                    Initialize(Form, Payment, DB)
                End If
            End Using
        End If
    End Sub

    Private Shared Sub LoadOrder(ByVal Form As Ralvaro.App.Desktop.BindingForm, ByVal Payment As Payment)
        Dim lblOrderId As Control = Form.Controls.Find("lblOrderId", True).First
        Dim lblOrderTitle As Control = Form.Controls.Find("lblOrderTitle", True).First
        Dim lblOrderName As Control = Form.Controls.Find("lblOrderName", True).First
        Dim lblOrderLogin As Control = Form.Controls.Find("lblOrderLogin", True).First
        Dim lblOrderVariab As Control = Form.Controls.Find("lblOrderVariab", True).First
        Dim lblOrderPrice As Control = Form.Controls.Find("lblOrderPrice", True).First
        Dim lblOrderToPay As Control = Form.Controls.Find("lblOrderToPay", True).First
        Dim gbOrder As Control = Form.Controls.Find("gbOrder", True).First

        If Payment.Sell IsNot Nothing Then
            With Payment.Sell
                ' Late binding assigns Id and the amounts to Text. Amounts get a " Kč" suffix.
                lblOrderId.Text = .Id
                lblOrderTitle.Text = .FirstItemTitle
                lblOrderName.Text = .FullInvName
                lblOrderLogin.Text = .ShopAukroLogin
                lblOrderVariab.Text = .Variab
                lblOrderPrice.Text = .Price & " Kč"
                lblOrderToPay.Text = .AmountToPay & " Kč"
                ' The outstanding amount turns dark green only when it is exactly 0.
                lblOrderToPay.ForeColor = IIf(.AmountToPay = 0, Color.DarkGreen, Color.Black)
            End With
            gbOrder.Enabled = True
        Else
            lblOrderId.Text = Nothing
            lblOrderTitle.Text = Nothing
            lblOrderName.Text = Nothing
            lblOrderLogin.Text = Nothing
            lblOrderVariab.Text = Nothing
            lblOrderPrice.Text = Nothing
            lblOrderToPay.Text = Nothing
            ' With no order, every label is blanked and the group is disabled.
            gbOrder.Enabled = False
        End If
    End Sub

    Private Shared Sub LoadPayment(ByVal Form As Ralvaro.App.Desktop.BindingForm, ByVal Payment As Payment)
        Dim tsbOrderShow = GetShowOrderButton(Form)
        Dim tsbNotPair = GetNotPairOrderButton(Form)

        tsbOrderShow.Enabled = Payment.Sell IsNot Nothing
        ' Unpairing is allowed while either link exists; showing needs an order.
        tsbNotPair.Enabled = Payment.Sell IsNot Nothing Or Payment.Invoice IsNot Nothing
    End Sub

    Private Shared Function GetOrderButton(ByVal Form As Ralvaro.App.Desktop.BindingForm) As ToolStripDropDownButton
        ' The two order actions are items of the tsbOrder drop-down inside the tsMain tool strip,
        ' so they are found through its DropDownItems.
        Return DirectCast(DirectCast(Form.Controls.Find("tsMain", True).First, ToolStrip).Items.Find("tsbOrder", True).First, ToolStripDropDownButton)
    End Function

    Private Shared Function GetNotPairOrderButton(ByVal Form As Ralvaro.App.Desktop.BindingForm) As ToolStripItem
        Return GetOrderButton(Form).DropDownItems.Find("tsbOrderNotPair", True).First
    End Function

    Private Shared Function GetShowOrderButton(ByVal Form As Ralvaro.App.Desktop.BindingForm) As ToolStripItem
        Return GetOrderButton(Form).DropDownItems.Find("tsbOrderShow", True).First
    End Function

End Class
End Namespace
