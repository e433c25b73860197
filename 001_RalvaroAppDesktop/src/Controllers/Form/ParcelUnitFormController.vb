' Connects a ParcelUnit entity to its editing form through the shared FormController base. The
' view model is built by ParcelUnitViewModelAdapter, which also receives the database context, and
' saving copies the edited code, dimensions and weight back onto the entity.
Imports Ralvaro.App.Desktop.Adapters
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.ViewModels.Parcel
Imports Ralvaro.Platform.Database

Namespace Controllers.Form

  Friend Class ParcelUnitFormController : Inherits FormController(Of ParcelUnit, UnitViewModel)

    Private ReadOnly ViewModelAdapter As New ParcelUnitViewModelAdapter

    Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
      MyBase.New(DB)

    End Sub

    Protected Overrides Function CreateForm() As IForm(Of UnitViewModel)
      Return New ParcelUnitForm
    End Function

    Protected Overrides Function GetViewModel(Model As ParcelUnit) As UnitViewModel
      Return ViewModelAdapter.GetViewModel(Model, DB)
    End Function

    ''' <summary>
    ''' The view model's nested Size and Weight values are flattened into separate entity columns,
    ''' each stored next to its own unit. Both Size and Weight must be set, because reading a member
    ''' of either one when it is Nothing throws.
    ''' </summary>
    Protected Overrides Sub SaveViewModel(ViewModel As UnitViewModel, Model As ParcelUnit)
      With ViewModel
        Model.Code = .Code
        Model.SizeDepth = .Size.Depth
        Model.SizeHeight = .Size.Height
        Model.SizeWidth = .Size.Width
        Model.SizeUnit = .Size.Unit
        Model.Weight = .Weight.Value
        Model.WeightUnit = .Weight.Unit
      End With
    End Sub

  End Class
End Namespace
