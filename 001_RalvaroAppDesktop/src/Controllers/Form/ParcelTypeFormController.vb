' Edits a single parcel type's title through a combo-item view model; title changes from the form
' are written straight into the bound ParcelType, which ParcelCarrierFormController opens for
' adding and editing.
Namespace Controllers.Form
Friend Class ParcelTypeFormController
    Inherits FormController(Of Ralvaro.Platform.Database.ParcelType, ViewModels.ComboBoxItemViewModel)

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.ComboBoxItemViewModel)
        Dim Form As New Forms.ParcelTypeForm
        AddHandler Form.TitleChanged, AddressOf Form_TitleChanged
        Return Form
    End Function

    ''' <summary>
    ''' Only the title is shown, the same mapping the carrier's type list uses.
    ''' </summary>
    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.ParcelType) As ViewModels.ComboBoxItemViewModel
        Return New ViewModels.ComboBoxItemViewModel With {
            .Value = Model.Title}
    End Function

    Private Sub Form_TitleChanged(Sender As Forms.ParcelTypeForm, Value As String)
        Model.Title = Value
    End Sub
End Class
End Namespace
