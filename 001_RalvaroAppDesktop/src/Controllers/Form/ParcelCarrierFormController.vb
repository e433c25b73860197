' Edits a parcel carrier's title and abbreviation and manages its list of parcel types. Title and
' abbreviation changes go straight into the model; adding and editing a type open a nested
' ParcelTypeFormController on the same context. After any change to the list the whole view model
' is rebuilt, which re-registers every type with the mapper so combo items can be turned back into
' entities.
Imports WinFormToolkit

Namespace Controllers.Form
Friend Class ParcelCarrierFormController
    Inherits FormController(Of Ralvaro.Platform.Database.ParcelCarrier, ViewModels.ParcelCarrierViewModel)

    Private ReadOnly TypeFormController As ParcelTypeFormController
    Private ReadOnly TypeViewModelMapper As New ViewModelMapper(Of Ralvaro.Platform.Database.ParcelType, ViewModels.ComboBoxItemViewModel)

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
        TypeFormController = New ParcelTypeFormController(DB)
        TypeViewModelMapper = New ViewModelMapper(Of Ralvaro.Platform.Database.ParcelType, ViewModels.ComboBoxItemViewModel)
    End Sub

    Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.ParcelCarrierViewModel)
        Dim Form As New Forms.ParcelCarrierForm
        AddHandler Form.TitleChanged, AddressOf Form_TitleChanged
        AddHandler Form.AbbreviationChanged, AddressOf Form_AbbreviationChanged
        AddHandler Form.AddRequest, AddressOf Form_AddRequest
        AddHandler Form.EditRequest, AddressOf Form_EditRequest
        AddHandler Form.RemoveRequest, AddressOf Form_RemoveRequest
        Return Form
    End Function

    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.ParcelCarrier) As ViewModels.ParcelCarrierViewModel
        Dim NewViewModel As New ViewModels.ParcelCarrierViewModel With {
            .Title = Model.Title,
            .TitleAbbreviation = Model.TitleAbbreviation}

        PopulateTypes(Model.ParcelTypeCollection, NewViewModel.TypeList)

        Return NewViewModel
    End Function

    ''' <summary>
    ''' Each type becomes a combo item showing its title and is registered with the mapper before it
    ''' is added, so later edit and remove requests can resolve the selected item to its ParcelType.
    ''' </summary>
    Private Sub PopulateTypes(Model As ICollection(Of Ralvaro.Platform.Database.ParcelType), ViewModel As ICollection(Of ViewModels.ComboBoxItemViewModel))
        For Each ModelType In Model
            Dim NewViewModel As New ViewModels.ComboBoxItemViewModel With {
                .Value = ModelType.Title}

            TypeViewModelMapper.SetViewModel(ModelType, NewViewModel)

            ViewModel.Add(NewViewModel)
        Next
    End Sub

    Private Sub Form_TitleChanged(Sender As Forms.ParcelCarrierForm, Value As String)
        Model.Title = Value
    End Sub

    Private Sub Form_AbbreviationChanged(Sender As Forms.ParcelCarrierForm, Value As String)
        Model.TitleAbbreviation = Value
    End Sub

    ''' <summary>
    ''' A new type is created first but joins the carrier's collection and the ParcelType set only
    ''' when the nested dialog returns OK; otherwise it is left unattached.
    ''' </summary>
    Private Sub Form_AddRequest(Sender As Forms.ParcelCarrierForm)
        Dim ModelType = DB.ParcelType.Create

        If TypeFormController.ShowDialog(ModelType) = DialogResult.OK Then
            Model.ParcelTypeCollection.Add(ModelType)
            DB.ParcelType.Add(ModelType)

            ' The list is rebuilt before selecting, so the selection is looked up among the
            ' freshly registered combo items rather than an old one.
            Sender.ViewModel = GetViewModel(Model)

            Sender.ViewModel.SelectedType = TypeViewModelMapper.GetViewModel(ModelType)
        End If
    End Sub

    Private Sub Form_EditRequest(Sender As Forms.ParcelCarrierForm, TypeViewModel As ViewModels.ComboBoxItemViewModel)
        Dim ModelType As Ralvaro.Platform.Database.ParcelType = TypeViewModelMapper.GetModel(TypeViewModel)

        If TypeFormController.ShowDialog(ModelType) = DialogResult.OK Then
            Sender.ViewModel = GetViewModel(Model)

            Sender.ViewModel.SelectedType = TypeViewModelMapper.GetViewModel(ModelType)
        End If
    End Sub

    ''' <summary>
    ''' The type is taken out of both the carrier's collection and the ParcelType set, then the list
    ''' is rebuilt without it.
    ''' </summary>
    Private Sub Form_RemoveRequest(Sender As Forms.ParcelCarrierForm, ProductViewModel As ViewModels.ComboBoxItemViewModel)
        Dim ModelProduct = TypeViewModelMapper.GetModel(ProductViewModel)

        Model.ParcelTypeCollection.Remove(ModelProduct)
        DB.ParcelType.Remove(ModelProduct)
        Sender.ViewModel = GetViewModel(Model)
    End Sub
End Class
End Namespace
