' Edits a purchase item together with its list of configurations. Unlike the plain item dialog,
' each title, price, quantity or date change from the form is written to the bound BuyItem as it
' happens, and configuration rows are edited or removed through a nested configuration dialog and
' a mapper that links each row to its BuyItemConfiguration. Window location, size and state
' persist in the application settings under their own keys. Product links run a nested dialog
' inside a StoreChanges, then CancelChanges or RevertChanges bracket on the shared context.
Imports WinFormToolkit

Namespace Controllers.Form.Buy
Friend Class ItemWithConfigurationFormController
    Inherits FormController(Of Ralvaro.Platform.Database.BuyItem, ViewModels.Buy.ItemWithConfigurationViewModel)

    ''' <summary>
    ''' One nested controller is reused for every configuration edit and shares this controller's DB
    ''' context.
    ''' </summary>
    Private ReadOnly Controller As New ItemConfigurationFormController(DB)
    ''' <summary>
    ''' Links each row view model to its BuyItemConfiguration entity; the edit and remove handlers
    ''' resolve the clicked row through it.
    ''' </summary>
    Private ReadOnly Mapper As New ViewModelMapper(Of Ralvaro.Platform.Database.BuyItemConfiguration, ViewModels.Buy.ItemConfigurationRowViewModel)
    Private Source As BuyItemFormController.SourceType

    Protected Overrides Property FormLocation As Point
        Get
            Return My.Settings.frmItemBuySerialLocation
        End Get
        Set(value As Point)
            My.Settings.frmItemBuySerialLocation = value
        End Set
    End Property

    Protected Overrides Property FormSize As Size
        Get
            Return My.Settings.frmItemBuySerialSize
        End Get
        Set(value As Size)
            My.Settings.frmItemBuySerialSize = value
        End Set
    End Property

    Protected Overrides Property FormWindowState As FormWindowState
        Get
            Return My.Settings.frmItemBuySerialState
        End Get
        Set(value As FormWindowState)
            My.Settings.frmItemBuySerialState = value
        End Set
    End Property

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    ''' <summary>
    ''' Stores Source before ShowDialog so it is already set for the whole life of the dialog.
    ''' </summary>
    Public Overloads Function Show(Model As Ralvaro.Platform.Database.BuyItem, Source As BuyItemFormController.SourceType) As DialogResult
        Me.Source = Source
        Return MyBase.ShowDialog(Model)
    End Function

    ''' <summary>
    ''' Each form event is routed to one handler; the handlers read and write the Model and DB
    ''' provided by the base controller.
    ''' </summary>
    Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.Buy.ItemWithConfigurationViewModel)
        Dim Form As New Forms.Buy.ItemFormWithConfiguration
        AddHandler Form.TitleChanged, AddressOf Form_TitleChanged
        AddHandler Form.PriceChanged, AddressOf Form_PriceChanged
        AddHandler Form.QuantityChanged, AddressOf Form_QuantityChanged
        AddHandler Form.DateChanged, AddressOf Form_DateChanged
        AddHandler Form.AddNewConfigurationRequest, AddressOf Form_AddNewConfigurationRequest
        AddHandler Form.AddExistingConfigurationRequest, AddressOf Form_AddExistingConfigurationRequest
        AddHandler Form.EditConfigurationRequest, AddressOf Form_EditConfigurationRequest
        AddHandler Form.RemoveConfigurationRequest, AddressOf Form_RemoveConfigurationRequest
        AddHandler Form.Loaded, AddressOf Form_Loaded
        AddHandler Form.ShowProductRequest, AddressOf Form_ShowProductRequest
        Return Form
    End Function

    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.BuyItem) As App.Desktop.ViewModels.Buy.ItemWithConfigurationViewModel
        Return Nothing
    End Function

    Private Function GetConfigurationRowViewModel(Model As Ralvaro.Platform.Database.BuyItem) As ComponentModel.BindingList(Of ViewModels.Buy.ItemConfigurationRowViewModel)
        Return New ComponentModel.BindingList(Of ViewModels.Buy.ItemConfigurationRowViewModel)
    End Function

    Private Sub Form_TitleChanged(Sender As Forms.Buy.ItemFormWithConfiguration, Value As String)
        Model.Title = Value
    End Sub

    Private Sub Form_PriceChanged(Sender As Forms.Buy.ItemFormWithConfiguration, Value As Decimal)
        Model.Price = Value
    End Sub

    ''' <summary>
    ''' The form raises a Short, matching the type of the entity's QuantityWithoutUnit.
    ''' </summary>
    Private Sub Form_QuantityChanged(Sender As Forms.Buy.ItemFormWithConfiguration, Value As Short)
        Model.QuantityWithoutUnit = Value
    End Sub

    Private Sub Form_DateChanged(Sender As Forms.Buy.ItemFormWithConfiguration, Value As Date)
        Model.Date = Value
    End Sub

    Private Sub Form_AddNewConfigurationRequest(Sender As Forms.Buy.ItemFormWithConfiguration, e As EventArgs)

    End Sub

    Private Sub Form_AddExistingConfigurationRequest(Sender As Forms.Buy.ItemFormWithConfiguration, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the nested configuration dialog for the entity behind the clicked row; only on OK is
    ''' the form refreshed and the same configuration reselected through the mapper.
    ''' </summary>
    Private Sub Form_EditConfigurationRequest(Row As ViewModels.Buy.ItemConfigurationRowViewModel, Sender As Forms.Buy.ItemFormWithConfiguration, e As EventArgs)
        Dim ConfigurationModel As Ralvaro.Platform.Database.BuyItemConfiguration = Mapper.GetModel(Row)

        If Controller.ShowDialog(ConfigurationModel) = DialogResult.OK Then
            Sender.ViewModel = GetViewModel(Model)
            Sender.ViewModel.SelectedConfiguration = Mapper.GetViewModel(ConfigurationModel)
        End If
    End Sub

    ''' <summary>
    ''' Removing a configuration returns its quantity to the item's own quantity before the entity
    ''' is detached through the shared relation helper.
    ''' </summary>
    Private Sub Form_RemoveConfigurationRequest(Row As ViewModels.Buy.ItemConfigurationRowViewModel, Sender As Forms.Buy.ItemFormWithConfiguration, e As EventArgs)
        Dim ConfigurationModel As Ralvaro.Platform.Database.BuyItemConfiguration = Mapper.GetModel(Row)

        ' Only positive quantities are added back: an item at 3 with a configuration of 2 becomes
        ' 5, while a configuration of 0 leaves it at 3.
        If ConfigurationModel.Quantity > 0 Then Model.QuantityWithoutUnit += ConfigurationModel.Quantity
        Common.RemoveRelatedEntity("buy_item", "buy_item_configuration", Model, ConfigurationModel, DB)
        Sender.ViewModel = GetViewModel(Model)
    End Sub

    Private Sub Form_Loaded(Sender As Forms.Buy.ItemFormWithConfiguration, e As EventArgs)

    End Sub

    Private Sub Form_ShowBuyRequest(Sender As Forms.Buy.ItemFormWithConfiguration, e As EventArgs)
        Dim Controller As New BuyFormController(DB)
        DB.StoreChanges()
        If Controller.ShowDialog(DB.Buy.Find(Model.IdBuy.Value)) = DialogResult.OK Then
            DB.CancelChanges()
        Else
            DB.RevertChanges()
        End If
    End Sub

    Private Sub Form_ShowProductRequest(Sender As Forms.Buy.ItemFormWithConfiguration, e As EventArgs)
        Dim Controller As New ProductFormController(DB)
        ' Same bracket as the plain item dialog: StoreChanges first, then CancelChanges after OK
        ' or RevertChanges after any other result.
        DB.StoreChanges()
        If Controller.ShowDialog(DB.Product.Find(Model.IdProduct)) = DialogResult.OK Then
            DB.CancelChanges()
        Else
            DB.RevertChanges()
        End If
    End Sub
End Class
End Namespace
