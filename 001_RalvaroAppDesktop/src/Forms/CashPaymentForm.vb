' Edits a cash payment through a CashPaymentViewModel in a dialog that holds no business logic of
' its own. LoadView copies the view model into the controls, while SaveView copies back only the
' address. Amount, date and contact fields are never written to the view model here; each one is
' reported through its own change event when its control is validated, so the owner decides what
' to store. Remuneration and customer menu actions save the address, raise a request event, then
' reload, so the view shows whatever the handler left in the view model.
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.Platform.Database
Imports Ralvaro.App.Desktop.ViewModels

Namespace Forms
Partial Class CashPaymentForm
    Implements IForm(Of CashPaymentViewModel)

    Public Event AmountChanged(Sender As CashPaymentForm, Value As Decimal)
    Public Event DateChanged(Sender As CashPaymentForm, Value As Date)
    Public Event DicChanged(Sender As CashPaymentForm, Value As String)
    Public Event IcoChanged(Sender As CashPaymentForm, Value As String)
    Public Event MailChanged(Sender As CashPaymentForm, Value As String)
    Public Event PhoneChanged(Sender As CashPaymentForm, Value As String)
    Public Event RemunerationSellRequest(Sender As CashPaymentForm, e As EventArgs)
    Public Event RemunerationInvoiceRequest(Sender As CashPaymentForm, e As EventArgs)
    Public Event RemunerationShowRequest(Sender As CashPaymentForm, e As EventArgs)
    Public Event RemunerationRemoveRequest(Sender As CashPaymentForm, e As EventArgs)
    Public Event CustomerSelectRequest(Sender As CashPaymentForm, e As EventArgs)
    Public Event CustomerRemoveRequest(Sender As CashPaymentForm, e As EventArgs)
    ''' <summary>
    ''' Carries the template taken from the clicked print menu item, so one event serves every print
    ''' form.
    ''' </summary>
    Public Event PrintRequest(Sender As CashPaymentForm, Template As DocumentTemplate, e As EventArgs)
    Public Event PdfRequest(Sender As CashPaymentForm, e As EventArgs)

    ''' <summary>
    ''' Read during Load to build the print menu, so it must be assigned before the form is shown,
    ''' just like ViewModel.
    ''' </summary>
    Property DB As Ralvaro.Platform.Database.Context
    Property ViewModel As CashPaymentViewModel Implements IForm(Of CashPaymentViewModel).ViewModel

    Private Sub LoadView()
        With ViewModel
            AmountTextBox.Value = .Amount
            DatePicker.Value = .Date

            AddressPanel.LoadViewModel(.Address)
            gbAddress.Enabled = .AddressEnabled
            CustomerRemoveMenuItem.Enabled = .CustomerRemoveEnabled

            EmailTextBox.Text = .Email
            PhoneTextBox.Text = .Phone
            IcoTextBox.Text = .Ico
            DicTextBox.Text = .Dic

            ' The runtime type of Remuneration picks the group box. For example, an
            ' InvoiceGroupBoxViewModel loads and shows InvoiceGroupBox and hides SellGroupBox.
            ' When it is Nothing, both boxes are hidden and the show and remove items are
            ' disabled.
            If TypeOf .Remuneration Is ViewModels.Payment.SellGroupBoxViewModel Then SellGroupBox.LoadView(DirectCast(.Remuneration, ViewModels.Payment.SellGroupBoxViewModel))
            If TypeOf .Remuneration Is ViewModels.Payment.InvoiceGroupBoxViewModel Then InvoiceGroupBox.LoadView(DirectCast(.Remuneration, ViewModels.Payment.InvoiceGroupBoxViewModel))
            SellGroupBox.Visible = TypeOf .Remuneration Is ViewModels.Payment.SellGroupBoxViewModel
            InvoiceGroupBox.Visible = TypeOf .Remuneration Is ViewModels.Payment.InvoiceGroupBoxViewModel
            RemunerationShowMenuItem.Enabled = .Remuneration IsNot Nothing
            RemunerationRemoveMenuItem.Enabled = .Remuneration IsNot Nothing
        End With
    End Sub

    ''' <summary>
    ''' Only the address goes back into the view model; the other fields reach the owner solely
    ''' through the change events.
    ''' </summary>
    Private Sub SaveView()
        With ViewModel
            .Address = AddressPanel.SaveViewModel
        End With
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Builds the print menu for this document kind from the database, with PrintItem_Click as
        ' the handler, before LoadView fills the controls.
        Common.FillPrintForms("eet_payment", tsbPrint, DB, AddressOf PrintItem_Click)
        LoadView()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter and Escape click the toolbar buttons rather than closing directly, so the OK path
        ' still commits pending edits.
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Moving focus off the current box fires its Validated handler, so the last typed value
        ' raises its change event before the dialog closes.
        ProcessTabKey(False)
        SaveView()
        ' Assigning DialogResult closes the dialog when it is shown modally.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub AmountTextBox_TextChanged(sender As Object, e As EventArgs) Handles AmountTextBox.TextChanged

    End Sub

    ''' <summary>
    ''' Validated fires once when the box is left, not on every keystroke, so the owner sees one
    ''' value per edit.
    ''' </summary>
    Private Sub AmountTextBox_Validated(sender As Object, e As EventArgs) Handles AmountTextBox.Validated
        RaiseEvent AmountChanged(Me, AmountTextBox.Value)
    End Sub

    Private Sub DatePicker_Validated(sender As Object, e As EventArgs) Handles DatePicker.Validated
        RaiseEvent DateChanged(Me, DatePicker.Value)
    End Sub

    Private Sub DicTextBox_Validated(sender As Object, e As EventArgs) Handles DicTextBox.Validated
        RaiseEvent DicChanged(Me, DicTextBox.Text)
    End Sub

    Private Sub IcoTextBox_Validated(sender As Object, e As EventArgs) Handles IcoTextBox.Validated
        RaiseEvent IcoChanged(Me, IcoTextBox.Text)
    End Sub

    Private Sub EmailTextBox_Validated(sender As Object, e As EventArgs) Handles EmailTextBox.Validated
        RaiseEvent MailChanged(Me, EmailTextBox.Text)
    End Sub

    Private Sub PhoneTextBox_Validated(sender As Object, e As EventArgs) Handles PhoneTextBox.Validated
        RaiseEvent PhoneChanged(Me, PhoneTextBox.Text)
    End Sub

    Private Sub RemunerationSellMenuItem_Click(sender As Object, e As EventArgs) Handles RemunerationSellMenuItem.Click
        ' Saving first keeps address edits from being lost, because the LoadView after the event
        ' overwrites every control from the view model.
        SaveView()
        RaiseEvent RemunerationSellRequest(Me, e)
        LoadView()
    End Sub

    Private Sub RemunerationInvoiceMenuItem_Click(sender As Object, e As EventArgs) Handles RemunerationInvoiceMenuItem.Click
        SaveView()
        RaiseEvent RemunerationInvoiceRequest(Me, e)
        LoadView()
    End Sub

    Private Sub RemunerationShowMenuItem_Click(sender As Object, e As EventArgs) Handles RemunerationShowMenuItem.Click
        SaveView()
        RaiseEvent RemunerationShowRequest(Me, e)
        LoadView()
    End Sub

    Private Sub RemunerationRemoveMenuItem_Click(sender As Object, e As EventArgs) Handles RemunerationRemoveMenuItem.Click
        SaveView()
        RaiseEvent RemunerationRemoveRequest(Me, e)
        LoadView()
    End Sub

    Private Sub CustomerSelectMenuItem_Click(sender As Object, e As EventArgs) Handles CustomerSelectMenuItem.Click
        SaveView()
        RaiseEvent CustomerSelectRequest(Me, e)
        LoadView()
    End Sub

    Private Sub CustomerRemoveMenuItem_Click(sender As Object, e As EventArgs) Handles CustomerRemoveMenuItem.Click
        SaveView()
        RaiseEvent CustomerRemoveRequest(Me, e)
        LoadView()
    End Sub

    Private Sub tsbChangeAddress_Click(sender As Object, e As EventArgs) Handles tsbChangeAddress.Click
        ' The helper gets the form itself; no save or reload surrounds this call, unlike the menu
        ' actions.
        Form.SimpleCustomerHelper.ChangeAddress(Me)
    End Sub

    Private Sub PrintItem_Click(sender As Object, e As EventArgs)
        ' Leaving the focused box validates it, so its typed value is reported before the print.
        ' No reload follows: the view model holds the amount, date and contacts as first loaded.
        ProcessTabKey(False)
        SaveView()
        ' Expects the sender to be a ToolStripMenuItem whose Tag holds a DocumentTemplate; any
        ' other sender throws an InvalidCastException.
        RaiseEvent PrintRequest(Me, DirectCast(DirectCast(sender, ToolStripMenuItem).Tag, DocumentTemplate), e)
    End Sub

    Private Sub PdfButton_Click(sender As Object, e As EventArgs) Handles PdfButton.Click
        ' Commits pending edits the same way as printing, but the request carries no template.
        ProcessTabKey(False)
        SaveView()
        RaiseEvent PdfRequest(Me, e)
    End Sub

End Class
End Namespace
