Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.ViewModels.Shop.Aukro
Imports Ralvaro.App.Desktop.ViewModels.ViewParameter
Imports Ralvaro.Platform.Database

Namespace Forms.Shop.Aukro.Offer
''' <summary>
''' The Aukro offer window. Account, category, parameters, propagation and the property panel report
''' to the controller through events; form of sale, length and delivery are edited on the offer
''' itself (DataSource).
''' </summary>
Friend Class IntegrationAukroOfferForm
    Implements IForm(Of OfferViewModel)

    ''' <summary>
    ''' The form passes itself as Sender, so a controller handling an event can answer through
    ''' SetViewModel and the Category* properties below.
    ''' </summary>
    Public Event AccountChanged(ViewModel As ComboBoxItemViewModel, Sender As IntegrationAukroOfferForm)
    Public Event CategoryClicked(Sender As IntegrationAukroOfferForm)
    Public Event CategoryOverrideClicked(Sender As IntegrationAukroOfferForm)
    Public Event ParameterOverrideClicked(Sender As IntegrationAukroOfferForm, ViewModel As IParameterViewModel)
    Public Event ParameterValueChanged(Sender As IntegrationAukroOfferForm, ViewModel As IParameterViewModel)
    Public Event PropagationBoldChanged(Sender As IntegrationAukroOfferForm, Value As Boolean)
    Public Event PropagationHighlightChanged(Sender As IntegrationAukroOfferForm, Value As Boolean)
    Public Event PropagationPriorChanged(Sender As IntegrationAukroOfferForm, Value As Boolean)
    Public Event ShowProductRequest(Sender As IntegrationAukroOfferForm)

    ''' <summary>
    ''' Length codes of the offer with their texts (IntegrationAukroOffer.LengthString).
    ''' </summary>
    Private Shared ReadOnly LengthCollection As Byte() = {0, 1, 2, 3, 4, 99}

    ''' <summary>
    ''' Me_Load reads this view model, so it must be set before the form loads.
    ''' </summary>
    Public Property ViewModel As OfferViewModel Implements IForm(Of OfferViewModel).ViewModel

    Public WriteOnly Property CategoryButtonEnabled As Boolean
        Set(value As Boolean)
            CategoryButton.Enabled = value
        End Set
    End Property

    Public WriteOnly Property CategoryOverrideButtonEnabled As Boolean
        Set(value As Boolean)
            CategoryOverrideButton.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' True while the category follows the product (dynamic): the button then offers to choose one.
    ''' </summary>
    Public WriteOnly Property CategoryOverrideButtonStatus As Boolean
        Set(value As Boolean)
            ' Only the icon changes; a click raises CategoryOverrideClicked either way, and the
            ' controller decides what it means.
            CategoryOverrideButton.BackgroundImage = If(value, My.Resources.edit_16x16, My.Resources.remove_16x16)
        End Set
    End Property

    ''' <summary>
    ''' Shows the category path and passes the category's parameter collection to the parameter
    ''' component. Load calls it when the view model already has a category.
    ''' </summary>
    Public Sub SetViewModel(ViewModel As OfferCategoryViewModel)
        CategoryTextBox.Text = ViewModel.CategoryPath
        ParameterComponent.SetViewModel(ViewModel.ParameterCollection)
    End Sub

    ''' <summary>
    ''' Overload for a single parameter view model, passed on unchanged to the parameter component.
    ''' </summary>
    Public Sub SetViewModel(ViewModel As IParameterViewModel)
        ParameterComponent.SetViewModel(ViewModel)
    End Sub

    ''' <summary>
    ''' DataSource must hold an IntegrationAukroOffer; DirectCast throws InvalidCastException
    ''' otherwise.
    ''' </summary>
    Private ReadOnly Property Offer As IntegrationAukroOffer
        Get
            Return DirectCast(DataSource, IntegrationAukroOffer)
        End Get
    End Property

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Text, account, category and promotion come from the view model. Form of sale and length
        ' come from the offer, and shipment templates from the database.
        With ViewModel
            TitleTextBox.Text = .Title
            DescriptionTextBox.Text = .Description
            tsbProduct.Enabled = .ProductEnabled
            ' SelectedItem is looked up in the list, so SelectedAccount must be one of the
            ' collection's items to appear selected.
            AccountComboBox.DataSource = .AccountCollection.ToList
            AccountComboBox.SelectedItem = .SelectedAccount
            If .Category IsNot Nothing Then SetViewModel(.Category)
            ' Setting Checked here raises the Propagation*Changed events whenever it differs from
            ' the designer value, so the controller can hear them during load.
            PropagationBoldCheckBox.Checked = .Propagation.Bold
            PropagationBoldCheckBox.Enabled = .Propagation.BoldEnabled
            PropagationHighlightCheckBox.Checked = .Propagation.Highlight
            PropagationHighlightCheckBox.Enabled = .Propagation.HighlightEnabled
            PropagationPriorCheckBox.Checked = .Propagation.Prior
            PropagationPriorCheckBox.Enabled = .Propagation.PriorEnabled
        End With
        ' The FormType value is used as the index, so the combo items must follow that enum's
        ' order.
        FormComboBox.SelectedIndex = Offer.Form
        ' Each text is read from a throwaway offer given that Length, so the texts are kept only
        ' in LengthString. Key keeps the code.
        LengthComboBox.DataSource = LengthCollection.Select(Function(x) New KeyValueViewModel(Of Byte, String) With {.Key = x, .Value = (New IntegrationAukroOffer With {.Length = x}).LengthString}).ToList
        ' A length outside the six codes gives -1 and selects nothing; Length 99 gives index 5.
        LengthComboBox.SelectedIndex = Array.IndexOf(LengthCollection, Offer.Length)
        ShipmentTemplateComboBox.DataSource = Database.IntegrationAukroShipmentTemplate.ToList
        ' The binding writes the chosen template to the offer's ShipmentTemplate through the
        ' form's BindingSource.
        ShipmentTemplateComboBox.DataBindings.Add("SelectedItem", BindingSource, "ShipmentTemplate", True)
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter stays a line break in the shipment note.
                If Not ShipmentDescriptionTextBox.Focused Then tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Moving focus lets the focused control report its value before the dialog closes.
        ProcessTabKey(False)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub tsbProduct_Click(sender As Object, e As EventArgs) Handles tsbProduct.Click
        RaiseEvent ShowProductRequest(Me)
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user's pick, not on the SelectedItem set in Load,
    ''' so the initial account is not reported.
    ''' </summary>
    Private Sub AccountComboBox_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles AccountComboBox.SelectionChangeCommitted
        RaiseEvent AccountChanged(DirectCast(AccountComboBox.SelectedItem, ComboBoxItemViewModel), Me)
    End Sub

    Private Sub FormComboBox_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles FormComboBox.SelectionChangeCommitted
        ' Like the length below, the offer changes only on a user's pick, so Load's selections
        ' write nothing back.
        Offer.Form = CType(FormComboBox.SelectedIndex, IntegrationAukroOffer.FormType)
    End Sub

    Private Sub LengthComboBox_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles LengthComboBox.SelectionChangeCommitted
        ' The index maps back to the code: the third item stores 2, the sixth stores 99.
        Offer.Length = LengthCollection(LengthComboBox.SelectedIndex)
    End Sub

    Private Sub CategoryButton_Click(sender As Object, e As EventArgs) Handles CategoryButton.Click
        RaiseEvent CategoryClicked(Me)
    End Sub

    Private Sub CategoryOverrideButton_Click(sender As Object, e As EventArgs) Handles CategoryOverrideButton.Click
        RaiseEvent CategoryOverrideClicked(Me)
    End Sub

    ''' <summary>
    ''' Both parameter events are passed on with the form as Sender in place of the component.
    ''' </summary>
    Private Sub ParameterComponent_OverrideClicked(Sender As Components.ParameterComponent, ViewModel As IParameterViewModel) Handles ParameterComponent.OverrideClicked
        RaiseEvent ParameterOverrideClicked(Me, ViewModel)
    End Sub

    Private Sub ParameterComponent_ValueChanged(Sender As Components.ParameterComponent, ViewModel As IParameterViewModel) Handles ParameterComponent.ValueChanged
        RaiseEvent ParameterValueChanged(Me, ViewModel)
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when Load sets Checked, not only on a click.
    ''' </summary>
    Private Sub PropagationBoldCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles PropagationBoldCheckBox.CheckedChanged
        RaiseEvent PropagationBoldChanged(Me, PropagationBoldCheckBox.Checked)
    End Sub

    Private Sub PropagationHighlightCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles PropagationHighlightCheckBox.CheckedChanged
        RaiseEvent PropagationHighlightChanged(Me, PropagationHighlightCheckBox.Checked)
    End Sub

    Private Sub PropagationPriorCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles PropagationPriorCheckBox.CheckedChanged
        RaiseEvent PropagationPriorChanged(Me, PropagationPriorCheckBox.Checked)
    End Sub

End Class
End Namespace
