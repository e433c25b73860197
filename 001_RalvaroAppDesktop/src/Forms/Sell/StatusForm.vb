Imports Ralvaro.App.Desktop.ViewModels.Sell
Namespace Forms.Sell
''' <summary>
''' Formulář nastavení stavu objednávky.
''' </summary>
Friend Class StatusForm

    ' ****************************************************************************************************************
    ' Deklarace proměnných
    ' ****************************************************************************************************************

    ''' <summary>
    ''' Data k zobrazení a úpravám.
    ''' </summary>
    Public ViewModel As StatusViewModel

    ' ****************************************************************************************************************
    ' Deklarace lokálních proměnných
    ' ****************************************************************************************************************

    ''' <summary>
    ''' Potlačení vyvolávání událostí.
    ''' </summary>
    Private SuppressEvents As Boolean


    ' ****************************************************************************************************************
    ' Metody zobrazovacího okna
    ' ****************************************************************************************************************

    ''' <summary>
    ''' Načtení dat do okna.
    ''' </summary>
    Private Sub LoadView()
        ' Loading sets checkboxes that raise CheckedChanged. Without this flag,
        ' CheckBox_CheckedChanged would call SaveView mid-load and write half-loaded control
        ' values back into ViewModel.
        SuppressEvents = True
        With ViewModel
            TitleTextBox.Text = .Title
            FinalCheckBox.Checked = .Final
            ReadyToSendCheckBox.Checked = .ReadyToSend
            SentCheckBox.Checked = .Sent
            LoadOutOfStockCheckBox()
            LoadConfirmedCheckBox()
            ImportAllowCheckBox.Checked = .AllowImport
            PaymentAllowCheckBox.Checked = .AllowPayment
            ChangeStateCheckBox.Checked = .OrderStatusAfterPay IsNot Nothing
            OrderStateNextComboBox.DataSource = .OrderStates
            ' Kept even though ChangeStateCheckBox_CheckedChanged also sets this, because that
            ' handler does not run when Checked keeps its value.
            OrderStateNextComboBox.Enabled = ChangeStateCheckBox.Checked
            ' Set after DataSource so the item exists in the list that is being selected from.
            OrderStateNextComboBox.SelectedItem = .OrderStatusAfterPay
            ColorPanel.BackColor = .Color
        End With
        SuppressEvents = False
    End Sub

    ''' <summary>
    ''' Uložení dat z okna.
    ''' </summary>
    Private Sub SaveView()
        With ViewModel
            .Title = TitleTextBox.Text
            .Confirmed = ConfirmedCheckBox.Checked
            .Final = FinalCheckBox.Checked
            .OutOfStock = OutOfStockCheckBox.Checked
            .ReadyToSend = ReadyToSendCheckBox.Checked
            .Sent = SentCheckBox.Checked
            .AllowImport = ImportAllowCheckBox.Checked
            .AllowPayment = PaymentAllowCheckBox.Checked
            ' An unchecked box stores Nothing whatever the combo shows, and LoadView checks the
            ' box only when a status is stored.
            .OrderStatusAfterPay = If(ChangeStateCheckBox.Checked, CType(OrderStateNextComboBox.SelectedItem, Ralvaro.Platform.Database.SellStatus), Nothing)
            .Color = ColorPanel.BackColor
        End With
    End Sub

    ''' <summary>
    ''' Zjistí, zda je povolen příznak potvrzení objednávky zákazníkem.
    ''' </summary>
    Private Function IsConfirmedEnabled() As Boolean
        ' Confirmation is editable only while the order has none of the stock-flow flags out of
        ' stock, sent or ready to send.
        Return Not ViewModel.OutOfStock And Not ViewModel.Sent And Not ViewModel.ReadyToSend
    End Function

    ''' <summary>
    ''' Načte CheckBox potvrzení objednávky zákazníkem.  Zpracuje všechny případy zobrazení a skrývání.
    ''' </summary>
    Private Sub LoadConfirmedCheckBox()
        ' Any of those flags implies a confirmed order, so the box is forced on and locked, and
        ' SaveView then stores Confirmed as True.
        ConfirmedCheckBox.Checked = If(IsConfirmedEnabled(), ViewModel.Confirmed, True)
        ConfirmedCheckBox.Enabled = IsConfirmedEnabled()
    End Sub

    ''' <summary>
    ''' Načte CheckBox vyskladnění zboží.
    ''' </summary>
    Private Sub LoadOutOfStockCheckBox()
        ' Sent implies out of stock, so the box is forced on and locked while Sent is set.
        OutOfStockCheckBox.Checked = ViewModel.Sent Or ViewModel.OutOfStock
        OutOfStockCheckBox.Enabled = Not ViewModel.Sent
    End Sub


    ' ****************************************************************************************************************
    ' Obsluha událostí Formuláře
    ' ****************************************************************************************************************

    ''' <summary>
    ''' Naplnění okna daty.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadView()
    End Sub

    ''' <summary>
    ''' Obsluha akcí uživatele na okně.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' KeyPreview lets the form see Enter and Escape before the focused control does.
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Uložit data okna do vnitřní struktury a uzavřít okno.
    ''' </summary>
    Private Sub tsbOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOK.Click
        SaveView()
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Uzavření okna bez ukládání dat.
    ''' </summary>
    Private Sub tsbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Zobrazení dialogu pro výběr barvy.
    ''' </summary>
    Private Sub ChooseColorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChooseColorButton.Click
        Using dlg = New ColorDialog With {.AllowFullOpen = False, .SolidColorOnly = True}
        If dlg.ShowDialog() = DialogResult.OK Then
            ' Saves pending edits first, because LoadView reloads every control from ViewModel and
            ' would discard them.
            SaveView()
            ViewModel.Color = dlg.Color
            LoadView()
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Vstupní data OrderStateNextComboBox jsou povolena pokud je zaškrtnuto ChangeStateCheckBox.
    ''' </summary>
    Private Sub ChangeStateCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ChangeStateCheckBox.CheckedChanged
        OrderStateNextComboBox.Enabled = ChangeStateCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Přenos checkboxů do vnitřní struktury při jejich změně.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SentCheckBox.CheckedChanged, OutOfStockCheckBox.CheckedChanged, ReadyToSendCheckBox.CheckedChanged
        If SuppressEvents Then Return
        ' Must save before reloading, so the two Load helpers read the flag that was just toggled.
        SaveView()
        LoadConfirmedCheckBox()
        LoadOutOfStockCheckBox()
    End Sub
End Class

End Namespace
