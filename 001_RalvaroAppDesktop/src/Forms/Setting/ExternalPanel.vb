' Lets the user pick the default status, payment type and delivery type for new sells, and writes
' the choice into the first Setting row. Status and payment boxes bind their SelectedItem straight
' to the caller's setting BindingSource. Delivery type goes through combo-box view models built
' from the application's definition repository. A mapper links each definition to one cached view
' model, so the initial selection and later changes resolve to the same instances. LoadData sets
' the starting selection before attaching the change handler, so that first assignment is not
' written back.
Imports Ralvaro.App.Desktop.ViewModels
Imports WinFormToolkit

Namespace Forms.Setting
Friend Class ExternalPanel

#Region "Fields"
    Private DB As RalvaroContext
    Private Model As Ralvaro.Platform.Database.Setting
    Private SettingBS As BindingSource
    Private OrderStatusBS As New BindingSource
    Private OrderPaymentBS As New BindingSource

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Lists come from DbSet.Local, so only statuses and payment types already tracked by DB
    ''' appear; they must be loaded before this call.
    ''' </summary>
    Public Sub LoadData(DB As RalvaroContext, SettingBS As BindingSource)
        Me.DB = DB
        Me.SettingBS = SettingBS
        ' First throws if the Setting table has no row.
        Me.Model = DB.Setting.First

        OrderStatusBS.DataSource = DB.SellStatus.Local.ToBindingList
        ' Orders the lists by Sequence rather than by insertion order in the local cache.
        OrderStatusBS.Sort = "Sequence ASC"
        OrderStatusComboBox.DataSource = OrderStatusBS

        OrderPaymentBS.DataSource = DB.PaymentType.Local.ToBindingList
        OrderPaymentBS.Sort = "Sequence ASC"
        OrderPaymentComboBox.DataSource = OrderPaymentBS

        ' SelectedItem binds to entity references, so the items shown must be the same tracked
        ' instances from DB for the current value to be matched and shown.
        OrderStatusComboBox.DataBindings.Add(New Binding("SelectedItem", SettingBS, "SellDefaultStatus", True))
        OrderPaymentComboBox.DataBindings.Add(New Binding("SelectedItem", SettingBS, "SellDefaultPaymentType", True))

        Dim collection = GetDeliveryTypeCollectionViewModel()

        OrderDeliveryComboBox.DataSource = collection
        ' Set before AddHandler, so choosing the stored value does not run the handler and write
        ' it back.
        OrderDeliveryComboBox.SelectedItem = GetDeliveryTypeViewModel(Model.SellDefaultDeliveryType, collection)
        AddHandler OrderDeliveryComboBox.SelectedValueChanged, AddressOf OrderDeliveryComboBox_SelectedValueChanged

    End Sub

    ''' <summary>
    ''' Maps the chosen view model back to its definition and stores its Id, then reloads the
    ''' navigation property with Find so the Id and the reference agree.
    ''' </summary>
    Private Sub OrderDeliveryComboBox_SelectedValueChanged(sender As Object, e As EventArgs)
        If OrderDeliveryComboBox.SelectedItem Is Nothing Then Return
        Dim selectedModel As Object = DeliveryTypeViewModelMapper.GetModel(CType(OrderDeliveryComboBox.SelectedItem, ComboBoxItemViewModel))
        If selectedModel Is Nothing Then Return
        ' For any other object the Id stays as it was, and Find simply reloads the current
        ' delivery type.
        If TypeOf selectedModel Is Ralvaro.Platform.DeliveryTypeDefinition Then
            Me.Model.SellDefaultDeliveryTypeId = DirectCast(selectedModel, Ralvaro.Platform.DeliveryTypeDefinition).Id
        End If

        Me.Model.SellDefaultDeliveryType = DB.DeliveryType.Find(Me.Model.SellDefaultDeliveryTypeId)

    End Sub

#End Region
#Region "Private Methods"

    ''' <summary>
    ''' Finds the definition whose Id matches the entity and returns its cached view model, or
    ''' Nothing if none matches. The collection must be built first so a mapped instance exists.
    ''' </summary>
    Private Function GetDeliveryTypeViewModel(Model As Ralvaro.Platform.Database.DeliveryType, Collection As IEnumerable(Of IViewModel)) As IViewModel
        Dim definition = My.Application.DefinitionRepository.DeliveryType.SingleOrDefault(Function(x) x.Id = Model.Id)

        Return If(definition IsNot Nothing, DeliveryTypeViewModelMapper.GetViewModel(definition), Nothing)
    End Function

    Private Function GetDeliveryTypeCollectionViewModel() As IEnumerable(Of ComboBoxItemViewModel)
        Dim result As New List(Of ComboBoxItemViewModel)

        For Each definition In My.Application.DefinitionRepository.DeliveryType.OrderBy(Function(x) x.Sequence)
            ' Every definition gets a view model once, including disabled ones, so later lookups
            ' reuse the same instance; only enabled definitions are listed.
            If Not DeliveryTypeViewModelMapper.HasViewModel(definition) Then DeliveryTypeViewModelMapper.SetViewModel(definition, New ComboBoxItemViewModel With {.Value = definition.Name})
            If definition.Enabled Then
                result.Add(DeliveryTypeViewModelMapper.GetViewModel(definition))
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Shared by the collection builder, the initial lookup and the change handler, so one
    ''' definition always maps to one view model.
    ''' </summary>
    Private ReadOnly DeliveryTypeViewModelMapper As New ViewModelMapper(Of Object, ComboBoxItemViewModel)

#End Region

End Class
End Namespace
