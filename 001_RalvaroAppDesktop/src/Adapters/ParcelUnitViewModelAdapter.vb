Namespace Adapters
  ''' <summary>
  ''' Maps one database parcel unit onto the flat unit view model, copying fields one-to-one apart
  ''' from the two product titles.
  ''' </summary>
  Friend Class ParcelUnitViewModelAdapter
#Region "Functions"
    ''' <summary>
    ''' A unit without a ProductParcel shows empty titles. When one is present, its Product must be
    ''' loaded.
    ''' </summary>
    Public Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.ParcelUnit, ByVal DB As Model.Context) As ViewModels.Parcel.UnitViewModel
      Return New ViewModels.Parcel.UnitViewModel With {
        .Code = Model.Code,
        .ProductParcelTitle = If(Model.ProductParcel IsNot Nothing, Model.ProductParcel.Title, String.Empty),
        .ProductTitle = If(Model.ProductParcel IsNot Nothing, DirectCast(Model.ProductParcel.Product, Ralvaro.Platform.Database.Product).GetTitle, String.Empty),
        .Size = New ViewModels.SizeViewModel With {
          .Width = Model.SizeWidth,
          .Height = Model.SizeHeight,
          .Depth = Model.SizeDepth,
          .Unit = Model.SizeUnit
        },
        .Weight = New ViewModels.WeightViewModel With {
          .Value = Model.Weight,
          .Unit = Model.WeightUnit
        }
      }
    End Function
#End Region
  End Class
End Namespace
