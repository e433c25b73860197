' Moves the owner address stored on the Setting record to and from the shared AddressViewModel
' used for editing. GetViewModel fills the form and loads the full country list from the database.
' SaveViewModel writes the edited fields back onto the same Setting but does not save the context,
' so the caller must persist the change.
Imports Ralvaro.App.Desktop.ViewModels

Namespace Adapters
  Friend Class OwnerAddressViewModelAdapter
#Region "Functions"
    Public Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.Setting, ByVal DB As Ralvaro.Platform.Database.Context)
      ' When no owner country is stored, the Czech Republic record is preselected. Countries holds
      ' every country so the selection can be shown in a list.
      Dim value As New ViewModels.AddressViewModel With {
        .Company = Model.OwnerCompany,
        .Name = Model.OwnerName,
        .Surname = Model.OwnerSurname,
        .Street = Model.OwnerStreet,
        .Zip = Model.OwnerZip,
        .City = Model.OwnerCity,
        .Country = If(Model.OwnerCountry, DB.Country.Find(Ralvaro.Platform.Database.CountryCode.CzechRepublic)),
        .Countries = DB.Country.ToList
      }
      Return value
    End Function

    Public Sub SaveViewModel(ByVal Model As Ralvaro.Platform.Database.Setting, ByVal ViewModel As AddressViewModel)
      With ViewModel
        Model.OwnerCompany = .Company
        Model.OwnerName = .Name
        Model.OwnerSurname = .Surname
        Model.OwnerStreet = .Street
        Model.OwnerZip = .Zip
        Model.OwnerCity = .City
        Model.OwnerCountry = .Country
      End With
    End Sub
#End Region
  End Class
End Namespace
