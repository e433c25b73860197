' Moves the address fields of any ISimpleCustomer to and from the editable AddressViewModel. It
' mirrors the owner address adapter but works through the interface, so any record that implements
' it can be edited. Loading defaults a missing country to the Czech Republic and supplies the full
' country list. Saving only assigns properties and leaves persisting to the caller.
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Platform

Namespace Adapters
  Friend Class SimpleAddressViewModelAdapter
#Region "Functions"
    Public Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.ISimpleCustomer, ByVal DB As Ralvaro.Platform.Database.Context) As ViewModels.AddressViewModel
      Dim value As New ViewModels.AddressViewModel With {
        .Company = Model.Company,
        .Name = Model.Name,
        .Surname = Model.Surname,
        .Street = Model.Street,
        .Zip = Model.Zip,
        .City = Model.City,
        .Country = If(Model.Country, DB.Country.Find(Ralvaro.Platform.Database.CountryCode.CzechRepublic)),
        .Countries = DB.Country.ToList
      }
      Return value
    End Function

    ''' <summary>
    ''' Every field is overwritten, including with Nothing, so the view model passed here should be
    ''' the one GetViewModel filled and the user then edited.
    ''' </summary>
    Public Sub SaveViewModel(ByVal Model As Ralvaro.Platform.Database.ISimpleCustomer, ByVal ViewModel As AddressViewModel)
      With ViewModel
        Model.Company = .Company
        Model.Name = .Name
        Model.Surname = .Surname
        Model.Street = .Street
        Model.Zip = .Zip
        Model.City = .City
        Model.Country = .Country
      End With
    End Sub
#End Region
  End Class
End Namespace
