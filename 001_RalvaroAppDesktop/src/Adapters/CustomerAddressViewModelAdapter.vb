' Maps a Customer's invoice (Inv*) or postage (Post*) address to a fresh AddressViewModel and
' writes an edited one back. The AddressType argument picks the block in both directions, so
' reading and saving must use the same type. GetViewModel needs the database context for the
' selectable countries and a default country, while SaveViewModel only assigns properties in
' memory.
Imports WinFormToolkit
Imports Ralvaro.Platform.Database
Imports Ralvaro.App.Desktop.ViewModels

Namespace Adapters

    ''' <summary>
    ''' Adapter udělaný na míru pro převod <see cref="Customer"/> modelu na třídu <see cref="AddressViewModel"/>.
    ''' </summary>
    Friend Class CustomerAddressViewModelAdapter

        ''' <summary>
        ''' Typy adres.
        ''' </summary>
        Public Enum AddressType
            ''' <summary>
            ''' Maps to the Inv* properties.
            ''' </summary>
            Invoice
            ''' <summary>
            ''' Maps to the Post* properties.
            ''' </summary>
            Postage
        End Enum

        ''' <summary>
        ''' Převede model na <see cref="AddressViewModel"/>.
        ''' </summary>
        ''' <param name="Model">Model ke konverzi.</param>
        ''' <param name="Type">Typ adresy.</param>
        ''' <param name="DB">Kontext databáze.</param>
        ''' <returns><see cref="AddressViewModel"/>.</returns>
        Public Function GetViewModel(Model As Customer, Type As AddressType, DB As Context) As AddressViewModel

            Select Case Type

                Case AddressType.Invoice

                    ' If InvCountry is Nothing, the If operator substitutes the country found for
                    ' CountryCode.CzechRepublic, so the form always starts with some country when
                    ' that lookup succeeds. After a save, that default becomes the stored value.
                    ' Countries is a list of all rows of DB.Country, loaded on each call.
                    Return New AddressViewModel() With {
                        .Company = Model.InvCompany,
                        .Name = Model.InvName,
                        .Surname = Model.InvSurname,
                        .Street = Model.InvStreet,
                        .Zip = Model.InvZip,
                        .City = Model.InvCity,
                        .Country = If(Model.InvCountry, DB.Country.Find(CountryCode.CzechRepublic)),
                        .Countries = DB.Country.ToList()
                    }

                Case AddressType.Postage

                    ' Mirrors the invoice branch field for field, including the default country
                    ' and the country list.
                    Return New AddressViewModel() With {
                        .Company = Model.PostCompany,
                        .Name = Model.PostName,
                        .Surname = Model.PostSurname,
                        .Street = Model.PostStreet,
                        .Zip = Model.PostZip,
                        .City = Model.PostCity,
                        .Country = If(Model.PostCountry, DB.Country.Find(CountryCode.CzechRepublic)),
                        .Countries = DB.Country.ToList()
                    }

                Case Else

                    ' Only a value outside Invoice and Postage, for example CType(2, AddressType),
                    ' ends here, and no view model is returned.
                    Throw New NotImplementedException()

            End Select

        End Function

        ''' <summary>
        ''' Uloží data <see cref="AddressViewModel"/> do modelu.
        ''' </summary>
        ''' <param name="Model">Cílový model.</param>
        ''' <param name="Type">Typ adresy.</param>
        ''' <param name="ViewModel">Zdrojový <see cref="AddressViewModel"/>.</param>
        Public Sub SaveViewModel(Model As Customer, Type As AddressType, ViewModel As AddressViewModel)

            ' Copies back the same seven fields that GetViewModel read. The Countries list is
            ' ignored, and saving to the database is not done here.
            Select Case Type

                Case AddressType.Invoice

                    With ViewModel

                        Model.InvCompany = .Company
                        Model.InvName = .Name
                        Model.InvSurname = .Surname
                        Model.InvStreet = .Street
                        Model.InvZip = .Zip
                        Model.InvCity = .City
                        ' Stores the selected country, which may be the default supplied when the
                        ' model had none.
                        Model.InvCountry = .Country

                    End With

                Case AddressType.Postage

                    With ViewModel

                        Model.PostCompany = .Company
                        Model.PostName = .Name
                        Model.PostSurname = .Surname
                        Model.PostStreet = .Street
                        Model.PostZip = .Zip
                        Model.PostCity = .City
                        Model.PostCountry = .Country

                    End With

                Case Else

                    ' Throws for an undefined type without touching the model.
                    Throw New NotImplementedException()

            End Select

        End Sub

    End Class

End Namespace
