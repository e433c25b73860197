' Turns a parcel record into a list row. Address and payment fields are copied directly. The
' recipient, the status title (through ParcelHelper) and the comma-joined barcodes and weights are
' derived from the parcel and its units.
Namespace Adapters
  Friend Class ParcelRowViewModelAdapter
#Region "Functions"
    Public Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.Parcel, ByVal DB As Model.Context) As ViewModels.ParcelRowViewModel
      Return New ViewModels.ParcelRowViewModel With {
        .Account = Model.Account,
        .Bank = Model.Bank,
        .Barcode = GetBarcodeViewModel(Model),
        .Cash = Model.Cash,
        .City = Model.City,
        .Company = Model.Company,
        .Email = Model.Email,
        .Id = Model.Id,
        .IdOrder = Model.IdOrder,
        .IdStatus = Model.IdStatus,
        .Name = Model.Name,
        .Phone = Model.Phone,
        .Postage = Model.Postage,
        .Price = Model.Price,
        .Recipient = GetRecipientViewModel(Model),
        .StatusName = Ralvaro.Platform.ParcelHelper.GetStatusTitle(Model.IdStatus),
        .Street = Model.Street,
        .Surname = Model.Surname,
        .Variab = Model.Variab,
        .Weight = GetWeightViewModel(Model),
        .Zip = Model.Zip
      }
    End Function

    ''' <summary>
    ''' Joins one code per unit with a comma and no space, in unit order. A parcel with no units
    ''' gives an empty string.
    ''' </summary>
    Private Function GetBarcodeViewModel(ByVal Model As Ralvaro.Platform.Database.Parcel) As String
      Return String.Join(",", Model.Units.Select(Function(x) x.Code).ToList)
    End Function

    ''' <summary>
    ''' In VB, comparing a string that is Nothing with String.Empty counts as equal, so both empty
    ''' and Nothing companies fall back to the name. A company made only of whitespace does not fall
    ''' back, and the joined name is not trimmed.
    ''' </summary>
    Private Function GetRecipientViewModel(ByVal Model As Ralvaro.Platform.Database.Parcel) As String
      If (Model.Company <> String.Empty) Then
        Return Model.Company
      Else
        Return String.Format("{0} {1}", Model.Name, Model.Surname)
      End If
    End Function

    ''' <summary>
    ''' Each unit becomes its weight followed by a unit suffix; for example, 2.5 kg and 300 g give
    ''' "2.5 kg,300 g". The number is formatted with the current culture.
    ''' </summary>
    Private Function GetWeightViewModel(ByVal Model As Ralvaro.Platform.Database.Parcel) As String
      Return String.Join(",", Model.Units.Select(Function(x) String.Format("{0} {1}", x.Weight, GetWeightUnitViewModel(x.WeightUnit))).ToList)
    End Function

    ''' <summary>
    ''' Any other unit type returns Nothing. String.Format shows that as empty, which leaves a
    ''' trailing space after the weight.
    ''' </summary>
    Private Function GetWeightUnitViewModel(ByVal Source As Model.WeightUnitType) As String
      Select Case Source
        Case Model.WeightUnitType.Gram : Return "g"
        Case Model.WeightUnitType.Kilogram : Return "kg"
        Case Else : Return Nothing
      End Select
    End Function
#End Region
  End Class
End Namespace
