' A WinForms dialog that shows one sale item with its configurations and turns user actions into
' events. LoadView is the only place that copies the view model into the controls: title, date,
' quantities, configuration grid, button states and price. Edits are not written back by the form;
' they leave as change or request events. After the configuration add, edit and remove requests
' the form calls LoadView again, so the display shows whatever the handlers changed. The grid's
' layout is loaded on Load and saved on every close, and its column sort is saved on OK.
Imports Equin.ApplicationFramework


Namespace Forms.Sell
''' <summary>
''' ViewModel must be set before the form loads, because Me_Load calls LoadView, which reads its
''' members through With.
''' </summary>
Class ItemFormWithConfiguration
    Implements IForm(Of Ralvaro.App.Desktop.ViewModels.Sell.ItemWithConfigurationViewModel)

    ''' <summary>
    ''' These change events carry values read from the controls once each control has validated, not
    ''' on every keystroke.
    ''' </summary>
    Public Event TitleChanged(ByVal Sender As ItemFormWithConfiguration, ByVal Value As String)
    Public Event QuantityChanged(ByVal Sender As ItemFormWithConfiguration, ByVal Value As Short)
    Public Event DateChanged(ByVal Sender As ItemFormWithConfiguration, ByVal Value As Date)

    Public Event AddNewConfigurationRequest(ByVal Sender As ItemFormWithConfiguration, ByVal e As EventArgs)
    Public Event AddExistingConfigurationRequest(ByVal Sender As ItemFormWithConfiguration, ByVal e As EventArgs)
    Public Event EditConfigurationRequest(ByVal ViewModel As Ralvaro.App.Desktop.ViewModels.Sell.ItemConfigurationRowViewModel, ByVal Sender As ItemFormWithConfiguration, ByVal e As EventArgs)
    Public Event RemoveConfigurationRequest(ByVal ViewModel As Ralvaro.App.Desktop.ViewModels.Sell.ItemConfigurationRowViewModel, ByVal Sender As ItemFormWithConfiguration, ByVal e As EventArgs)

    Public Event ShowProductRequest(ByVal Sender As ItemFormWithConfiguration, ByVal e As EventArgs)
    Public Event ShowSellRequest(ByVal Sender As ItemFormWithConfiguration, ByVal e As EventArgs)
    Public Event ShowShopAukroRequest(ByVal Sender As ItemFormWithConfiguration, ByVal e As EventArgs)

    ''' <summary>
    ''' The price events pass on PriceControl's requests with this form as sender.
    ''' </summary>
    Public Event PriceChangeRequest(ByVal Sender As ItemFormWithConfiguration, ByVal e As EventArgs, ByVal Value As Decimal)
    Public Event VatInclusionChangeRequest(ByVal Sender As ItemFormWithConfiguration, ByVal e As EventArgs, ByVal Price As Decimal, ByVal IsVatIncluded As Boolean)
    Public Event VatRateChangeRequest(ByVal Sender As ItemFormWithConfiguration, ByVal e As EventArgs, ByVal Price As Decimal, ByVal Value As Byte)

    Public Property ViewModel As Ralvaro.App.Desktop.ViewModels.Sell.ItemWithConfigurationViewModel Implements IForm(Of Ralvaro.App.Desktop.ViewModels.Sell.ItemWithConfigurationViewModel).ViewModel

    ''' <summary>
    ''' The quantity box shows only the unconfigured count, while the total adds the rows'
    ''' quantities. For example, 3 unconfigured plus rows of 2 and 5 gives 10. Edit and remove are
    ''' enabled only when at least one configuration exists.
    ''' </summary>
    Private Sub LoadView()
        With Me.ViewModel
            Me.TitleTextBox.Text = .Title
            Me.DatePicker.Value = .Date


            Me.QuantityWithoutConfigurationTextBox.Text = .QuantityWithoutConfiguration
            Me.QuantityTextBox.Text = .QuantityWithoutConfiguration + .Configuration.Sum(Function(x) x.Quantity)

            Me.EditConfigurationButton.Enabled = .Configuration.Any
            Me.RemoveConfigurationButton.Enabled = .Configuration.Any


            Me.ProductButton.Visible = .ProductEnabled
            Me.SellButton.Visible = .SellEnabled

            Me.ShopAukroButton.Visible = .ShopAukroEnabled

            ' Each call wraps the list in a new BindingListView, so the column sort is applied
            ' again and the selection is restored from SelectedConfiguration.
            Me.ConfigurationBGV.DataSource = New BindingListView(Of Ralvaro.App.Desktop.ViewModels.Sell.ItemConfigurationRowViewModel)(.Configuration)
            Me.ConfigurationBGV.LoadColumnSort()
            If .SelectedConfiguration IsNot Nothing Then
                Ralvaro.App.Desktop.Helpers.BasicGridViewHelper.SelectEntity(Me.ConfigurationBGV, .SelectedConfiguration)
            End If
        End With
        ' The price control is refreshed outside the With block from the same view model.
        Me.PriceControl.LoadViewModel(Me.ViewModel.Price)

    End Sub


    ''' <summary>
    ''' Automatic columns are turned off before binding so only the designed columns appear. The
    ''' view provider is set before the grid's own LoadView, which runs after LoadView has bound the
    ''' data.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.ConfigurationBGV.AutoGenerateColumns = False
        Me.ConfigurationBGV.ViewProvider = New RalvaroViewProvider

        Me.LoadView()

        Me.ConfigurationBGV.LoadView()
    End Sub

    ''' <summary>
    ''' Enter and Escape click the toolbar buttons, so the keyboard follows exactly the same paths
    ''' as the mouse.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.tsbOK.PerformClick()
            Case Keys.Escape
                Me.tsbCancel.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' This runs for OK, Cancel and any other close, so the grid layout is saved in every case.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.ConfigurationBGV.SaveView()
    End Sub

    Private Sub tsbOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOK.Click
        ' Moving focus backwards makes the focused editor validate, so its Validated handler
        ' raises its change event before the dialog result is set.
        Me.ProcessTabKey(False)
        Me.ConfigurationBGV.SaveColumnSort()

        ' If unconfigured units remain, the user must confirm. Answering No leaves DialogResult
        ' unset, so the dialog stays open.
        If ViewModel.QuantityWithoutConfiguration > 0 Then
            If MessageBox.Show("Ve formuláři zůstaly položky bez konfigurace. Opravdu si přejete nákup uložit?", "Položky bez konfigurace", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ProductButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductButton.Click
        RaiseEvent ShowProductRequest(Me, e)
    End Sub

    Private Sub SellButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SellButton.Click
        RaiseEvent ShowSellRequest(Me, e)
    End Sub

    Private Sub ShopAukroButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShopAukroButton.Click
        RaiseEvent ShowShopAukroRequest(Me, e)
    End Sub

    ''' <summary>
    ''' sender is late-bound here, and both handled controls are text boxes.
    ''' </summary>
    Private Sub TextBox_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitleTextBox.GotFocus, QuantityWithoutConfigurationTextBox.GotFocus
        sender.SelectAll()
    End Sub


    ''' <summary>
    ''' RaiseEvent returns only after every handler has run, so LoadView sees their changes.
    ''' </summary>
    Private Sub AddNewConfigurationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewConfigurationButton.Click
        RaiseEvent AddNewConfigurationRequest(Me, e)
        Me.LoadView()
    End Sub

    Private Sub AddExistingConfigurationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddExistingConfigurationButton.Click
        RaiseEvent AddExistingConfigurationRequest(Me, e)
        Me.LoadView()
    End Sub


    ''' <summary>
    ''' Also runs on a grid double-click; with no current row, such as on an empty grid, nothing is
    ''' raised.
    ''' </summary>
    Private Sub EditConfigurationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditConfigurationButton.Click, ConfigurationBGV.CellMouseDoubleClick
        If Me.ConfigurationBGV.CurrentRow Is Nothing Then Return
        ' DataBoundItem is the BindingListView wrapper; .Object unwraps it to the row view model
        ' passed to handlers.
        RaiseEvent EditConfigurationRequest(Me.ConfigurationBGV.CurrentRow.DataBoundItem.Object, Me, e)
        Me.LoadView()
    End Sub

    Private Sub RemoveConfigurationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveConfigurationButton.Click
        RaiseEvent RemoveConfigurationRequest(Me.ConfigurationBGV.CurrentRow.DataBoundItem.Object, Me, e)
        Me.LoadView()
    End Sub


    ''' <summary>
    ''' This runs on LostFocus, not on each keystroke.
    ''' </summary>
    Private Sub QuantityWithoutConfigurationTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuantityWithoutConfigurationTextBox.LostFocus
        ' LoadView recomputes the total from the view model and also rewrites this box with the
        ' model's value.
        Me.LoadView()
    End Sub

    ''' <summary>
    ''' The value is forwarded unchanged.
    ''' </summary>
    Private Sub PriceControl_ValueChangeRequest(ByVal Sender As Controls.PriceControl, ByVal e As System.EventArgs, ByVal Value As Decimal) Handles PriceControl.ValueChangeRequest
        RaiseEvent PriceChangeRequest(Me, e, Value)
    End Sub

    Private Sub PriceControl_VatInclusionChangeRequest(ByVal Sender As Controls.PriceControl, ByVal e As EventArgs, ByVal Price As Decimal, ByVal IsVatIncluded As Boolean) Handles PriceControl.VatInclusionChangeRequest
        RaiseEvent VatInclusionChangeRequest(Me, e, Price, IsVatIncluded)
    End Sub

    Private Sub PriceControl_VatRateChangeRequest(ByVal Sender As Controls.PriceControl, ByVal e As EventArgs, ByVal Price As Decimal, ByVal Value As Byte) Handles PriceControl.VatRateChangeRequest
        RaiseEvent VatRateChangeRequest(Me, e, Price, Value)
    End Sub

    ''' <summary>
    ''' Validated runs once focus has left and validation has passed, including the focus move
    ''' forced by OK.
    ''' </summary>
    Private Sub TitleTextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TitleTextBox.Validated
        RaiseEvent TitleChanged(Me, Me.TitleTextBox.Text)
    End Sub

    Private Sub QuantityWithoutConfigurationTextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuantityWithoutConfigurationTextBox.Validated
        Dim Value As Int16
        ' If the text is empty, not a number, or outside the Int16 range (such as 40000), no event
        ' is raised and the box keeps its text until the next LoadView.
        If Int16.TryParse(Me.QuantityWithoutConfigurationTextBox.Text, Value) Then
            RaiseEvent QuantityChanged(Me, Value)
        End If
    End Sub

    Private Sub DatePicker_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatePicker.Validated
        ' The picker's full Date value is sent as it stands.
        RaiseEvent DateChanged(Me, Me.DatePicker.Value)
    End Sub


End Class
End Namespace
