Imports Ralvaro.App.Desktop.ViewModels.Shop.Aukro

Namespace Forms.Shop.Aukro
''' <summary>
''' Asks how to change the price and the quantity of the chosen Aukro items; each part is applied
''' only when its box is ticked. Every change is reported through the events.
''' </summary>
Friend Class ItemModifyForm
    Implements IForm(Of ItemChangeViewModel)

    ''' <summary>
    ''' Each *Enabled event carries the tick of its box. Each *TypeChanged event carries the combo's
    ''' SelectedIndex cast to the enum, so the combo items must stay in the enum's order. The
    ''' *ValueChanged events carry the box's Value, with the quantity converted to Integer.
    ''' </summary>
    Public Event PriceEnabled(Value As Boolean)
    Public Event PriceTypeChanged(Value As ItemPriceChangeType)
    Public Event PriceValueChanged(Value As Decimal)
    Public Event QuantityEnabled(Value As Boolean)
    Public Event QuantityTypeChanged(Value As ItemQuantityChangeType)
    Public Event QuantityValueChanged(Value As Integer)

    Private _ViewModel As ItemChangeViewModel

    ''' <summary>
    ''' Set it before the form is shown. Each assignment in the setter can raise its box's change
    ''' event, so a listener attached earlier hears the view model's own values reported back.
    ''' </summary>
    Public Property ViewModel As ItemChangeViewModel Implements IForm(Of ItemChangeViewModel).ViewModel
        Get
            Return _ViewModel
        End Get
        Set(value As ItemChangeViewModel)
            _ViewModel = value
            ' Ticking the box runs PriceCheckBox_CheckedChanged, which reports the type and value
            ' still shown. The next two lines then report the view model's type and price, so
            ' those are the last values heard. A null Price leaves the box unticked and puts 0 in
            ' the number box.
            PriceCheckBox.Checked = value.Price.HasValue
            ' The enum value is used directly as the combo index.
            PriceTypeComboBox.SelectedIndex = value.PriceType
            ' NumericUpDown.Value throws ArgumentOutOfRangeException outside Minimum to Maximum,
            ' so the view model's price must lie in the box's range; the same holds for the
            ' quantity below.
            PriceNumericUpDown.Value = value.Price.GetValueOrDefault
            QuantityCheckBox.Checked = value.Quantity.HasValue
            QuantityTypeComboBox.SelectedIndex = value.QuantityType
            QuantityNumericUpDown.Value = value.Quantity.GetValueOrDefault
        End Set
    End Property

    ''' <summary>
    ''' Enter and Escape go through PerformClick, so the same handlers as the toolbar buttons run.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' A number still being typed is committed, so its change is reported first. Its text is
        ' read, as Mono's NumericUpDown takes the first key typed into it for no edit.
        For Each Box In {PriceNumericUpDown, QuantityNumericUpDown}
            Dim Typed As Decimal
            ' The typed number is clamped to the box's range: with Maximum 100, typed "150" gives
            ' 100. Text that does not parse leaves Value as it was. Value raises ValueChanged only
            ' when it actually changes.
            If Decimal.TryParse(Box.Text, Typed) Then Box.Value = Math.Min(Math.Max(Typed, Box.Minimum), Box.Maximum)
        Next
        ' Setting DialogResult closes the modal dialog, after the reports above.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Ticking reports the type and value already shown, as the change starts from them.
    ''' </summary>
    Private Sub PriceCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles PriceCheckBox.CheckedChanged
        ' Unticking only disables the boxes and reports False; the type and value shown are kept,
        ' not reported again.
        PriceTypeComboBox.Enabled = PriceCheckBox.Checked
        PriceNumericUpDown.Enabled = PriceCheckBox.Checked
        RaiseEvent PriceEnabled(PriceCheckBox.Checked)
        If PriceCheckBox.Checked Then
            RaiseEvent PriceTypeChanged(CType(PriceTypeComboBox.SelectedIndex, ItemPriceChangeType))
            RaiseEvent PriceValueChanged(PriceNumericUpDown.Value)
        End If
    End Sub

    Private Sub PriceTypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PriceTypeComboBox.SelectedIndexChanged
        RaiseEvent PriceTypeChanged(CType(PriceTypeComboBox.SelectedIndex, ItemPriceChangeType))
    End Sub

    Private Sub PriceNumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles PriceNumericUpDown.ValueChanged
        RaiseEvent PriceValueChanged(PriceNumericUpDown.Value)
    End Sub

    Private Sub QuantityCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles QuantityCheckBox.CheckedChanged
        QuantityTypeComboBox.Enabled = QuantityCheckBox.Checked
        QuantityNumericUpDown.Enabled = QuantityCheckBox.Checked
        RaiseEvent QuantityEnabled(QuantityCheckBox.Checked)
        If QuantityCheckBox.Checked Then
            RaiseEvent QuantityTypeChanged(CType(QuantityTypeComboBox.SelectedIndex, ItemQuantityChangeType))
            ' CInt rounds half to even, so a quantity of 2.5 would be reported as 2 and 3.5 as 4.
            RaiseEvent QuantityValueChanged(CInt(QuantityNumericUpDown.Value))
        End If
    End Sub

    Private Sub QuantityTypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles QuantityTypeComboBox.SelectedIndexChanged
        RaiseEvent QuantityTypeChanged(CType(QuantityTypeComboBox.SelectedIndex, ItemQuantityChangeType))
    End Sub

    Private Sub QuantityNumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles QuantityNumericUpDown.ValueChanged
        RaiseEvent QuantityValueChanged(CInt(QuantityNumericUpDown.Value))
    End Sub

End Class
End Namespace
