' Dialog that shows one purchased item with its configuration rows and turns user actions into
' events for an outside handler, which updates the bound view model. Field edits raise change
' events once their control validates. Configuration buttons and the grid's double-click raise
' request events. After each request the form calls LoadView, which rebuilds every control from
' the view model, so handlers must update the view model before they return. OK closes the dialog
' only when no items are left without configuration, or when the user confirms.
Namespace Forms.Buy
Class ItemFormWithConfiguration
    Implements Forms.IForm(Of ViewModels.Buy.ItemWithConfigurationViewModel)

    Public Event TitleChanged(ByVal Sender As ItemFormWithConfiguration, ByVal Value As String)
    Public Event PriceChanged(ByVal Sender As ItemFormWithConfiguration, ByVal Value As Decimal)
    Public Event QuantityChanged(ByVal Sender As ItemFormWithConfiguration, ByVal Value As Short)
    Public Event DateChanged(ByVal Sender As ItemFormWithConfiguration, ByVal Value As Date)

    Public Property ViewModel As ViewModels.Buy.ItemWithConfigurationViewModel Implements Forms.IForm(Of ViewModels.Buy.ItemWithConfigurationViewModel).ViewModel

    Public Event AddNewConfigurationRequest(Sender As ItemFormWithConfiguration, e As EventArgs)
    Public Event AddExistingConfigurationRequest(Sender As ItemFormWithConfiguration, e As EventArgs)
    Public Event EditConfigurationRequest(ViewModel As ViewModels.Buy.ItemConfigurationRowViewModel, Sender As ItemFormWithConfiguration, e As EventArgs)
    Public Event RemoveConfigurationRequest(ViewModel As ViewModels.Buy.ItemConfigurationRowViewModel, Sender As ItemFormWithConfiguration, e As EventArgs)
    Public Event ShowBuyRequest(Sender As ItemFormWithConfiguration, e As EventArgs)
    Public Event ShowProductRequest(Sender As ItemFormWithConfiguration, e As EventArgs)

    Public Event Loaded(Sender As ItemFormWithConfiguration, e As EventArgs)

    ''' <summary>
    ''' Copies every displayed value from ViewModel into the controls and rebinds the grid, so it
    ''' can be called again after any handler has changed the view model.
    ''' </summary>
    Private Sub LoadView()
        With Me.ViewModel
            Me.TitleTextBox.Text = .Title
            Me.PriceTextBox.Value = .Price
            Me.DatePicker.Value = .Date

            Me.QuantityWithConfigurationTextBox.Text = .QuantityWithConfiguration
            Me.QuantityWithoutConfigurationTextBox.Text = .QuantityWithoutConfiguration
            ' The total is the sum of the two parts: 3 configured plus 2 unconfigured shows 5.
            Me.QuantityTextBox.Text = .QuantityWithConfiguration + .QuantityWithoutConfiguration

            ' Edit and remove are enabled only when at least one configuration row exists.
            Me.EditConfigurationButton.Enabled = .Configuration.Any
            Me.RemoveConfigurationButton.Enabled = .Configuration.Any

            Me.BuyButton.Visible = .BuyEnabled
            Me.ProductButton.Visible = .ProductEnabled

            ' A new BindingListView is built over the current Configuration on each reload, and
            ' the saved column sort is applied to it again.
            Me.ConfigurationBGV.DataSource = New Equin.ApplicationFramework.BindingListView(Of ViewModels.Buy.ItemConfigurationRowViewModel)(.Configuration)
            Me.ConfigurationBGV.LoadColumnSort()

            ' Restores the row selection, because rebinding the grid loses it.
            If .SelectedConfiguration IsNot Nothing Then
                Helpers.BasicGridViewHelper.SelectEntity(Me.ConfigurationBGV, .SelectedConfiguration)
            End If
        End With
    End Sub
    ''' <summary>
    ''' LoadView runs before the grid's own LoadView and again after Loaded, so changes made by
    ''' Loaded handlers are shown.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.ConfigurationBGV.AutoGenerateColumns = False
        Me.ConfigurationBGV.ViewProvider = New RalvaroViewProvider
        Me.LoadView()
        Me.ConfigurationBGV.LoadView()
        RaiseEvent Loaded(Me, e)
        Me.LoadView()
    End Sub
    ''' <summary>
    ''' Enter acts as the OK button and Escape as the Cancel button.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.tsbOK.PerformClick()
            Case Keys.Escape
                Me.tsbCancel.PerformClick()
        End Select
    End Sub
    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Moving focus away makes the focused control validate, so a pending edit raises its
        ' change event before the dialog closes.
        Me.ProcessTabKey(False)
        ' Stores the grid's current column sort so LoadColumnSort can apply it again.
        Me.ConfigurationBGV.SaveColumnSort()

        ' OrElse skips the prompt when no unconfigured items remain. With 2 unconfigured items the
        ' user is asked, and answering No leaves the dialog open.
        If Me.ViewModel.QuantityWithoutConfiguration <= 0 _
            OrElse MessageBox.Show("Ve formuláři zůstaly položky bez konfigurace. Opravdu si přejete nákup uložit?", "Položky bez konfigurace", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub TitleTextBox_Validated(sender As Object, e As EventArgs) Handles TitleTextBox.Validated
        RaiseEvent TitleChanged(Me, Me.TitleTextBox.Text)
    End Sub

    Private Sub PriceTextBox_Validated(sender As Object, e As EventArgs) Handles PriceTextBox.Validated
        RaiseEvent PriceChanged(Me, Me.PriceTextBox.Value)
    End Sub

    Private Sub QuantityTextBox_Validated(sender As Object, e As EventArgs) Handles QuantityTextBox.Validated
        ' The value comes from the without-configuration box. Text that does not parse as a Short
        ' raises no event.
        Dim Value As Short
        If Short.TryParse(Me.QuantityWithoutConfigurationTextBox.Text, Value) Then
            RaiseEvent QuantityChanged(Me, Value)
        End If
    End Sub

    Private Sub DatePicker_Validated(sender As Object, e As EventArgs) Handles DatePicker.Validated
        RaiseEvent DateChanged(Me, Me.DatePicker.Value)
    End Sub

    Private Sub BuyButton_Click(sender As Object, e As EventArgs) Handles BuyButton.Click
        RaiseEvent ShowBuyRequest(Me, e)
    End Sub

    Private Sub ProductButton_Click(sender As Object, e As EventArgs) Handles ProductButton.Click
        RaiseEvent ShowProductRequest(Me, e)
    End Sub

    Private Sub TextBox_GotFocus(sender As Object, e As EventArgs) Handles QuantityWithoutConfigurationTextBox.GotFocus, TitleTextBox.GotFocus, PriceTextBox.GotFocus
        ' sender is typed Object, so SelectAll is a late-bound call. It selects the whole
        ' contents, so typing replaces the old value.
        sender.SelectAll()
    End Sub

    Private Sub AddNewConfigurationButton_Click(sender As Object, e As EventArgs) Handles AddNewConfigurationButton.Click
        ' Handlers run synchronously, so the reload that follows shows whatever they changed in
        ' the view model.
        RaiseEvent AddNewConfigurationRequest(Me, e)
        Me.LoadView()
    End Sub
    Private Sub AddExistingConfigurationButton_Click(sender As Object, e As EventArgs) Handles AddExistingConfigurationButton.Click
        RaiseEvent AddExistingConfigurationRequest(Me, e)
        Me.LoadView()
    End Sub
    Private Sub EditConfigurationButton_Click(sender As Object, e As EventArgs) Handles EditConfigurationButton.Click, ConfigurationBGV.CellMouseDoubleClick
        If Me.ConfigurationBGV.CurrentRow Is Nothing Then Return
        ' DataBoundItem is the BindingListView wrapper, and its Object is the underlying row view
        ' model.
        RaiseEvent EditConfigurationRequest(Me.ConfigurationBGV.CurrentRow.DataBoundItem.Object, Me, e)
        Me.LoadView()
    End Sub
    Private Sub RemoveConfigurationButton_Click(sender As Object, e As EventArgs) Handles RemoveConfigurationButton.Click
        RaiseEvent RemoveConfigurationRequest(Me.ConfigurationBGV.CurrentRow.DataBoundItem.Object, Me, e)
        Me.LoadView()
    End Sub

    ''' <summary>
    ''' Raises the same quantity event as validation, then reloads so the total and the button
    ''' states reflect the new value.
    ''' </summary>
    Private Sub QuantityWithoutConfigurationTextBox_LostFocus(sender As Object, e As EventArgs) Handles QuantityWithoutConfigurationTextBox.LostFocus
        Me.QuantityTextBox_Validated(sender, e)
        Me.LoadView()
    End Sub
End Class
End Namespace
