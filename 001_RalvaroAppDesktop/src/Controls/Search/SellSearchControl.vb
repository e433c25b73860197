' Binds a sell-search view model to a form of combo boxes, text boxes and a checkable date picker,
' and reports Enter and Escape presses to the host through two events. LoadViewModel must run
' first, because it stores the instance that SaveViewModel later fills from the controls and
' returns. Numeric text is parsed into nullable values, and blank, malformed or non-positive input
' becomes Nothing.
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.ViewModels.Window.Search

Namespace Controls.Search
Friend Class SellSearchControl
    Public Event SearchRequest()
    Public Event SearchEscapeRequest()

    Private ViewModel As SellSearchViewModel

    ''' <summary>
    ''' Writes into the same instance passed to LoadViewModel rather than a new one. When the picker
    ''' is unchecked only Date is cleared, so the earlier DateOperator stays in the model.
    ''' </summary>
    Public Function SaveViewModel() As SellSearchViewModel
        With ViewModel
            .SelectedStatus = CType(StatusComboBox.SelectedItem, ComboBoxItemViewModel)
            .SelectedDeliveryType = CType(DeliveryComboBox.SelectedItem, ComboBoxItemViewModel)
            .SelectedPaymentType = CType(PaymentComboBox.SelectedItem, ComboBoxItemViewModel)
            .Id = TryParseInteger(IdTextBox.Text)
            .Customer = CustomerTextBox.Text
            .Item = ItemTextBox.Text
            .Mail = MailTextBox.Text
            .IntegrationAukroItem = TryParseLong(IntegrationAukroItemTextBox.Text)
            .IntegrationAukroCustomer = IntegrationAukroCustomerTextBox.Text
            .IntegrationShopOrderId = TryParseInteger(IntegrationShopOrderIdTextBox.Text)

            If DatePicker.Checked Then
                .Date = DatePicker.Value
                ' The operator comes from the combo's position cast to DateOperatorType, so the
                ' combo items must follow the enum's order.
                .DateOperator = CType(DateOperatorComboBox.SelectedIndex, DateOperatorType)
            Else
                .Date = Nothing
            End If

        End With

        Return ViewModel
    End Function

    Public Sub LoadViewModel(ByVal ViewModel As SellSearchViewModel)
        Me.ViewModel = ViewModel

        With ViewModel
            ' Each data source is set before its selected item, so the selection is matched
            ' against the new list.
            StatusComboBox.DataSource = .StatusCollection
            StatusComboBox.SelectedItem = .SelectedStatus

            DeliveryComboBox.DataSource = .DeliveryTypeCollection
            DeliveryComboBox.SelectedItem = .SelectedDeliveryType

            PaymentComboBox.DataSource = .PaymentTypeCollection
            PaymentComboBox.SelectedItem = .SelectedPaymentType

            ' A missing date shows today but leaves the picker unchecked, so SaveViewModel writes
            ' Nothing back unless the user checks it.
            DatePicker.Value = If(.Date, Date.Today)
            DatePicker.Checked = .Date.HasValue
            DateOperatorComboBox.Enabled = .Date.HasValue
            DateOperatorComboBox.SelectedIndex = .DateOperator

            IdTextBox.Text = If(.Id Is Nothing, String.Empty, .Id.ToString)
            CustomerTextBox.Text = .Customer
            ItemTextBox.Text = .Item
            MailTextBox.Text = .Mail
            IntegrationAukroItemTextBox.Text = If(.IntegrationAukroItem Is Nothing, String.Empty, .IntegrationAukroItem.ToString)
            IntegrationAukroCustomerTextBox.Text = .IntegrationAukroCustomer
            IntegrationShopOrderIdTextBox.Text = If(.IntegrationShopOrderId Is Nothing, String.Empty, .IntegrationShopOrderId.ToString)
        End With
    End Sub

    Public Sub SetFocus()
        StatusComboBox.Select()
    End Sub

    ''' <summary>
    ''' Empty, non-numeric, overflowing, zero or negative text gives Nothing. For example, "42"
    ''' gives 42, while "0" and "-5" give Nothing.
    ''' </summary>
    Private Function TryParseInteger(ByVal Value As String) As Integer?
        Dim Result As Integer

        If Int32.TryParse(Value, Result) AndAlso Result > 0 Then
            Return Result
        Else
            Return Nothing
        End If
    End Function

    Private Function TryParseLong(ByVal Value As String) As Long?
        Dim Result As Long

        If Int64.TryParse(Value, Result) AndAlso Result > 0 Then
            Return Result
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Every input control shares this handler, so Enter or Escape anywhere in the form raises the
    ''' matching event. Suppressing the key press stops the focused control from also processing
    ''' that key.
    ''' </summary>
    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _
        CustomerTextBox.KeyDown,
        IdTextBox.KeyDown,
        PaymentComboBox.KeyDown,
        StatusComboBox.KeyDown,
        DatePicker.KeyDown,
        DeliveryComboBox.KeyDown,
        DateOperatorComboBox.KeyDown,
        ItemTextBox.KeyDown,
        IntegrationAukroItemTextBox.KeyDown,
        IntegrationShopOrderIdTextBox.KeyDown,
        IntegrationAukroCustomerTextBox.KeyDown,
        MailTextBox.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                RaiseEvent SearchRequest()
                e.SuppressKeyPress = True

            Case Keys.Escape
                RaiseEvent SearchEscapeRequest()
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' Toggling the picker's check box raises ValueChanged, so the operator combo stays enabled
    ''' only while a date is active.
    ''' </summary>
    Private Sub DatePicker_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DatePicker.ValueChanged
        DateOperatorComboBox.Enabled = DatePicker.Checked
    End Sub

End Class
End Namespace
