' Edits a bank payment in a dialog: controls are filled from a view model, and user edits go back
' out only as events, never written to the view model here. Each field raises its change event
' when its control is validated, so listeners receive one value at a time. Buttons and menu items
' raise request events and then reload every control, so a listener must update the view model
' before returning for the change to show. OK and Cancel close the dialog by setting DialogResult,
' and the form's KeyDown handler maps Enter and Escape to them.
Imports Ralvaro.App.Desktop.ViewModels

Namespace Forms
Partial Friend Class BankPaymentForm
    Implements IForm(Of BankPaymentViewModel)

    ''' <summary>
    ''' Change events pass the control's current value; the form keeps no copy and leaves storing it
    ''' to the listener.
    ''' </summary>
    Public Event AmountChanged(ByVal Sender As BankPaymentForm, ByVal Value As Decimal)
    Public Event DateChanged(ByVal Sender As BankPaymentForm, ByVal Value As Date)
    Public Event SenderNameChanged(ByVal Sender As BankPaymentForm, ByVal Value As String)
    Public Event SenderAccountChanged(ByVal Sender As BankPaymentForm, ByVal Value As String)
    Public Event SenderBankChanged(ByVal Sender As BankPaymentForm, ByVal Value As String)
    Public Event VariableSymbolChanged(ByVal Sender As BankPaymentForm, ByVal Value As String)
    Public Event MessageChanged(ByVal Sender As BankPaymentForm, ByVal Value As String)
    ''' <summary>
    ''' Request events carry no data of their own; the listener acts on the view model, and the
    ''' raising handler then calls LoadView to show the result.
    ''' </summary>
    Public Event SellRemunerationRequest(ByVal Sender As BankPaymentForm, ByVal e As EventArgs)
    Public Event InvoiceRemunerationRequest(ByVal Sender As BankPaymentForm, ByVal e As EventArgs)
    Public Event ShowRemunerationRequest(ByVal Sender As BankPaymentForm, ByVal e As EventArgs)
    Public Event RemoveRemunerationRequest(ByVal Sender As BankPaymentForm, ByVal e As EventArgs)
    Public Event BankAccountRequest(ByVal Sender As BankPaymentForm, ByVal e As EventArgs)
    Public Event TaxInvoiceRequest(ByVal Sender As BankPaymentForm, ByVal e As EventArgs)

    ''' <summary>
    ''' Copies the whole view model into the controls; it runs on Load and again after every request
    ''' event, so it must tolerate any state a listener leaves behind.
    ''' </summary>
    Private Sub LoadView()
        With ViewModel
            AmountTextBox.Value = .Amount
            DatePicker.Value = .Date

            ' A missing BankAccount blanks both boxes instead of leaving values from an earlier
            ' account visible.
            If .BankAccount IsNot Nothing Then
                AccountTextBox.Text = .BankAccount.Account
                BankTextBox.Text = .BankAccount.Bank
            Else
                AccountTextBox.Text = String.Empty
                BankTextBox.Text = String.Empty
            End If

            SenderNameTextBox.Text = .SenderName
            ' Unlike BankAccount, SenderAccount is read without a Nothing check, so it must be set
            ' before the form loads.
            SenderAccountTextBox.Text = .SenderAccount.Account
            SenderBankTextBox.Text = .SenderAccount.Bank
            VariabTextBox.Text = .Variab
            MessageTextBox.Text = .Message

            ' The runtime type of Remuneration selects the group box; any other type, including
            ' Nothing, loads neither box and the next lines hide both.
            If TypeOf .Remuneration Is ViewModels.Payment.SellGroupBoxViewModel Then
                SellGroupBox.LoadView(DirectCast(.Remuneration, ViewModels.Payment.SellGroupBoxViewModel))
            ElseIf TypeOf .Remuneration Is ViewModels.Payment.InvoiceGroupBoxViewModel Then
                InvoiceGroupBox.LoadView(DirectCast(.Remuneration, ViewModels.Payment.InvoiceGroupBoxViewModel))
            End If

            SellGroupBox.Visible = TypeOf .Remuneration Is ViewModels.Payment.SellGroupBoxViewModel
            InvoiceGroupBox.Visible = TypeOf .Remuneration Is ViewModels.Payment.InvoiceGroupBoxViewModel

            ' Showing or unpairing needs an attached remuneration, so both buttons follow whether
            ' one is set.
            tsbOrderShow.Enabled = .Remuneration IsNot Nothing
            tsbOrderNotPair.Enabled = .Remuneration IsNot Nothing

            TaxInvoiceButton.Enabled = .TaxInvoiceEnabled
        End With
    End Sub

    ''' <summary>
    ''' Must be assigned before the form loads, since Load reads it at once.
    ''' </summary>
    Public Property ViewModel As BankPaymentViewModel Implements IForm(Of BankPaymentViewModel).ViewModel

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        LoadView()
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter pressed while the message box has focus is left to that box instead of
                ' confirming the dialog.
                If Not MessageTextBox.Focused Then tsbOK.PerformClick()

            Case Keys.Escape
                tsbCancel.PerformClick()

        End Select
    End Sub

    Private Sub tsbOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbOK.Click
        ' Moving focus forward makes the focused control validate and raise its change event, so
        ' the last edit is reported before the dialog closes.
        Me.ProcessTabKey(False)
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Validated fires only after focus leaves the control, so a value is reported once per edit
    ''' rather than on each keystroke.
    ''' </summary>
    Private Sub AmountTextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles AmountTextBox.Validated
        RaiseEvent AmountChanged(Me, AmountTextBox.Value)
    End Sub

    Private Sub DatePicker_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles DatePicker.Validated
        RaiseEvent DateChanged(Me, DatePicker.Value)
    End Sub

    Private Sub SenderNameTextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles SenderNameTextBox.Validated
        RaiseEvent SenderNameChanged(Me, SenderNameTextBox.Text)
    End Sub

    Private Sub SenderAccountTextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles SenderAccountTextBox.Validated
        RaiseEvent SenderAccountChanged(Me, SenderAccountTextBox.Text)
    End Sub

    Private Sub SenderBankTextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles SenderBankTextBox.Validated
        RaiseEvent SenderBankChanged(Me, SenderBankTextBox.Text)
    End Sub

    Private Sub VariabTextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles VariabTextBox.Validated
        RaiseEvent VariableSymbolChanged(Me, VariabTextBox.Text)
    End Sub

    Private Sub MessageTextBox_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles MessageTextBox.Validated
        RaiseEvent MessageChanged(Me, MessageTextBox.Text)
    End Sub

    Private Sub BankButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BankButton.Click
        RaiseEvent BankAccountRequest(Me, e)
        ' Reloading shows whatever account the listener placed in BankAccount.
        LoadView()
    End Sub

    Private Sub SellMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SellMenuItem.Click
        RaiseEvent SellRemunerationRequest(Me, e)
        LoadView()
    End Sub

    Private Sub InvoiceMenuItem_Click(sender As Object, e As EventArgs) Handles InvoiceMenuItem.Click
        RaiseEvent InvoiceRemunerationRequest(Me, e)
        LoadView()
    End Sub

    Private Sub tsbOrderShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbOrderShow.Click
        RaiseEvent ShowRemunerationRequest(Me, e)
        LoadView()
    End Sub

    Private Sub tsbOrderNotPair_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbOrderNotPair.Click
        RaiseEvent RemoveRemunerationRequest(Me, e)
        ' If the listener clears Remuneration, this reload hides both group boxes and disables the
        ' show and unpair buttons.
        LoadView()
    End Sub

    Private Sub TaxInvoiceButton_Click(sender As Object, e As EventArgs) Handles TaxInvoiceButton.Click
        RaiseEvent TaxInvoiceRequest(Me, e)
        ' TaxInvoiceEnabled is re-read here, so the listener can disable the button after use.
        LoadView()
    End Sub
End Class
End Namespace
