Imports Ralvaro.Platform.Database

Namespace Forms.Shop.Aukro.Offer
''' <summary>
''' Price, quantity and listing options of an Aukro offer. The events report every change of a box,
''' also one the controller sets; a price is reported only while its override box is ticked, as
''' an unticked price follows the product.
''' </summary>
Friend Class IntegrationAukroOfferPropertyComponent
    Implements IIntegrationAukroOfferPropertyComponent

    ''' <summary>
    ''' The iteration type travels as the combo index plus one. Setting a property below to the
    ''' value it already has raises nothing, because the change events fire only on an actual
    ''' change.
    ''' </summary>
    Public Event AutomaticListingChanged(Value As Boolean) Implements IIntegrationAukroOfferPropertyComponent.AutomaticListingChanged
    Public Event IterativeListingChanged(Value As Boolean) Implements IIntegrationAukroOfferPropertyComponent.IterativeListingChanged
    Public Event QuantityChanged(Value As Integer) Implements IIntegrationAukroOfferPropertyComponent.QuantityChanged
    Public Event IterationTypeChanged(Value As IntegrationAukroOfferIterationType) Implements IIntegrationAukroOfferPropertyComponent.IterationTypeChanged
    Public Event StockQuantityChanged(Value As Boolean) Implements IIntegrationAukroOfferPropertyComponent.StockQuantityChanged
    Public Event PriceChanged(Value As Decimal) Implements IIntegrationAukroOfferPropertyComponent.PriceChanged
    Public Event PriceOverrideChanged(Value As Boolean) Implements IIntegrationAukroOfferPropertyComponent.PriceOverrideChanged
    Public Event BuyNowPriceChanged(Value As Decimal) Implements IIntegrationAukroOfferPropertyComponent.BuyNowPriceChanged
    Public Event BuyNowPriceOverrideChanged(Value As Boolean) Implements IIntegrationAukroOfferPropertyComponent.BuyNowPriceOverrideChanged

    Public WriteOnly Property AutomaticListingChecked As Boolean Implements IIntegrationAukroOfferPropertyComponent.AutomaticListingChecked
        Set(value As Boolean)
            AutomaticListingCheckBox.Checked = value
        End Set
    End Property

    Public WriteOnly Property IterativeListingChecked As Boolean Implements IIntegrationAukroOfferPropertyComponent.IterativeListingChecked
        Set(value As Boolean)
            IterativeListingCheckBox.Checked = value
        End Set
    End Property

    Public WriteOnly Property Quantity As Integer Implements IIntegrationAukroOfferPropertyComponent.Quantity
        Set(value As Integer)
            ' The value is clamped to the box's range: with Minimum 0 and Maximum 100, -5 gives 0
            ' and 250 gives 100.
            QuantityNumericUpDown.Value = Math.Min(Math.Max(value, QuantityNumericUpDown.Minimum), QuantityNumericUpDown.Maximum)
        End Set
    End Property

    ''' <summary>
    ''' The list holds the two iteration types in their order, so None selects nothing.
    ''' </summary>
    Public WriteOnly Property IterationType As IntegrationAukroOfferIterationType Implements IIntegrationAukroOfferPropertyComponent.IterationType
        Set(value As IntegrationAukroOfferIterationType)
            ' Type 1 selects index 0 and type 2 index 1. None (0) gives -1 and clears the
            ' selection. With the box unticked, nothing is reported.
            IterationTypeComboBox.SelectedIndex = value - 1
        End Set
    End Property

    Public WriteOnly Property StockQuantityChecked As Boolean Implements IIntegrationAukroOfferPropertyComponent.StockQuantityChecked
        Set(value As Boolean)
            StockQuantityCheckBox.Checked = value
        End Set
    End Property

    Public WriteOnly Property Price As Decimal Implements IIntegrationAukroOfferPropertyComponent.Price
        Set(value As Decimal)
            ' Unlike Quantity, the price is not clamped. NumericUpDown throws
            ' ArgumentOutOfRangeException outside Minimum to Maximum, so callers must keep it in
            ' range; the same holds for BuyNowPrice.
            PriceNumericUpDown.Value = value
        End Set
    End Property

    Public WriteOnly Property PriceOverride As Boolean Implements IIntegrationAukroOfferPropertyComponent.PriceOverride
        Set(value As Boolean)
            PriceOverrideCheckBox.Checked = value
        End Set
    End Property

    Public WriteOnly Property BuyNowPrice As Decimal Implements IIntegrationAukroOfferPropertyComponent.BuyNowPrice
        Set(value As Decimal)
            BuyNowPriceNumericUpDown.Value = value
        End Set
    End Property

    Public WriteOnly Property BuyNowPriceOverride As Boolean Implements IIntegrationAukroOfferPropertyComponent.BuyNowPriceOverride
        Set(value As Boolean)
            BuyNowPriceOverrideCheckBox.Checked = value
        End Set
    End Property

    Private Sub AutomaticListingCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles AutomaticListingCheckBox.CheckedChanged
        RaiseEvent AutomaticListingChanged(AutomaticListingCheckBox.Checked)
    End Sub

    ''' <summary>
    ''' Ticking also reports the type shown, as the type is what the offer stores.
    ''' </summary>
    Private Sub IterativeListingCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles IterativeListingCheckBox.CheckedChanged
        IterationTypeComboBox.Enabled = IterativeListingCheckBox.Checked
        ' With nothing selected, ticking picks the first type, so the report below never carries
        ' None. Selecting it already runs IterationTypeComboBox_SelectedIndexChanged while the box
        ' is ticked, so type 1 is reported once before IterativeListingChanged and again after it.
        If IterativeListingCheckBox.Checked AndAlso IterationTypeComboBox.SelectedIndex < 0 Then IterationTypeComboBox.SelectedIndex = 0
        RaiseEvent IterativeListingChanged(IterativeListingCheckBox.Checked)
        If IterativeListingCheckBox.Checked Then RaiseEvent IterationTypeChanged(CType(IterationTypeComboBox.SelectedIndex + 1, IntegrationAukroOfferIterationType))
    End Sub

    Private Sub IterationTypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles IterationTypeComboBox.SelectedIndexChanged
        ' A type picked while the box is unticked is not reported, so the stored type changes only
        ' while iterative listing is on.
        If IterativeListingCheckBox.Checked Then RaiseEvent IterationTypeChanged(CType(IterationTypeComboBox.SelectedIndex + 1, IntegrationAukroOfferIterationType))
    End Sub

    Private Sub QuantityNumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles QuantityNumericUpDown.ValueChanged
        ' CInt rounds half to even, so 2.5 would be reported as 2.
        RaiseEvent QuantityChanged(CInt(QuantityNumericUpDown.Value))
    End Sub

    ''' <summary>
    ''' While the quantity follows the stock it can't be typed.
    ''' </summary>
    Private Sub StockQuantityCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles StockQuantityCheckBox.CheckedChanged
        ' Disabling only stops typing. A value the controller sets still raises QuantityChanged.
        QuantityNumericUpDown.Enabled = Not StockQuantityCheckBox.Checked
        RaiseEvent StockQuantityChanged(StockQuantityCheckBox.Checked)
    End Sub

    Private Sub PriceOverrideCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles PriceOverrideCheckBox.CheckedChanged
        ' Unticking reports False only; the price stays in the box and is reported again when the
        ' box is ticked.
        PriceNumericUpDown.Enabled = PriceOverrideCheckBox.Checked
        RaiseEvent PriceOverrideChanged(PriceOverrideCheckBox.Checked)
        If PriceOverrideCheckBox.Checked Then RaiseEvent PriceChanged(PriceNumericUpDown.Value)
    End Sub

    Private Sub PriceNumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles PriceNumericUpDown.ValueChanged
        If PriceOverrideCheckBox.Checked Then RaiseEvent PriceChanged(PriceNumericUpDown.Value)
    End Sub

    Private Sub BuyNowPriceOverrideCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles BuyNowPriceOverrideCheckBox.CheckedChanged
        ' Works like the price override above: unticking disables the box and reports False;
        ' ticking reports True and then the price shown.
        BuyNowPriceNumericUpDown.Enabled = BuyNowPriceOverrideCheckBox.Checked
        RaiseEvent BuyNowPriceOverrideChanged(BuyNowPriceOverrideCheckBox.Checked)
        If BuyNowPriceOverrideCheckBox.Checked Then RaiseEvent BuyNowPriceChanged(BuyNowPriceNumericUpDown.Value)
    End Sub

    Private Sub BuyNowPriceNumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles BuyNowPriceNumericUpDown.ValueChanged
        ' While unticked, buy-now price changes, also those the controller sets, are not reported.
        If BuyNowPriceOverrideCheckBox.Checked Then RaiseEvent BuyNowPriceChanged(BuyNowPriceNumericUpDown.Value)
    End Sub

End Class
End Namespace
