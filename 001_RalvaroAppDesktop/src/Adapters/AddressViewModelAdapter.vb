' Copies one of two address blocks of a customer, either the invoice fields (Inv*) or the postage
' fields (Post*), into a new AddressViewModel for editing, and copies the edited values back. Both
' methods choose the block by the same AddressType, so a view model read as Invoice must also be
' saved as Invoice, or it will overwrite the postage address. Only GetViewModel uses the database
' context, to fill the country list and a default country.
Imports WinFormToolkit
Imports Ralvaro.Platform.Database
Imports Ralvaro.App.Desktop.ViewModels

Namespace Adapters

    ''' <summary>
    ''' Adapter udělaný na míru pro převod <see cref="ICustomer"/> modelu na třídu <see cref="AddressViewModel"/>.
    ''' </summary>
    Friend Class AddressViewModelAdapter

        ''' <summary>
        ''' Typy adres.
        ''' </summary>
        Public Enum AddressType
            ''' <summary>
            ''' Selects the Inv* properties in both methods.
            ''' </summary>
            Invoice
            ''' <summary>
            ''' Selects the Post* properties in both methods.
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
        Public Function GetViewModel(Model As ICustomer, Type As AddressType, DB As Context) As AddressViewModel

            Select Case Type

                Case AddressType.Invoice

                    ' A model with no invoice country shows the country found for
                    ' CountryCode.CzechRepublic. Because SaveViewModel copies Country back, saving
                    ' then stores that default even if the user changed nothing. Countries gets
                    ' every row of DB.Country, queried again on each call.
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

                    ' Uses the same mapping as the invoice case, with the same country fallback
                    ' and full country list.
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

                    ' Reached only for a value outside both members, such as CType(5,
                    ' AddressType).
                    Throw New NotImplementedException()

            End Select

        End Function

        ''' <summary>
        ''' Uloží data <see cref="AddressViewModel"/> do modelu.
        ''' </summary>
        ''' <param name="Model">Cílový model.</param>
        ''' <param name="Type">Typ adresy.</param>
        ''' <param name="ViewModel">Zdrojový <see cref="AddressViewModel"/>.</param>
        Public Sub SaveViewModel(Model As ICustomer, Type As AddressType, ViewModel As AddressViewModel)

            ' Writes only the seven address fields. Countries is not copied back, and nothing is
            ' persisted here.
            Select Case Type

                Case AddressType.Invoice

                    With ViewModel

                        Model.InvCompany = .Company
                        Model.InvName = .Name
                        Model.InvSurname = .Surname
                        Model.InvStreet = .Street
                        Model.InvZip = .Zip
                        Model.InvCity = .City
                        ' This may be the fallback country set by GetViewModel rather than the
                        ' model's former value.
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

                    ' An unknown type throws here too, before any field of the model is changed.
                    Throw New NotImplementedException()

            End Select

        End Sub

    End Class

End Namespace
