Imports Ralvaro.Platform.Database

Namespace Tasks.Export.Parcel.CzechPost.Populators
    ''' <summary>
    ''' Address, contact, declared price, cash on delivery, the unit's weight and the variable
    ''' symbol; serves as the unit populator too.
    ''' </summary>
    Friend Class RegisteredLetterParcelPopulator
        Implements IPopulator(Of Entries.RegisteredLetter)

        Public Sub Populate(ByVal Source As ParcelUnit, ByVal Destination As Entries.RegisteredLetter) Implements IPopulator(Of Entries.RegisteredLetter).Populate
            CsvEntry.PopulateAddress(Source.Parcel, Destination)
            CsvEntry.PopulateContact(Source.Parcel, Destination)
            Destination.Price = CsvEntry.FormatAmount(Source.Parcel.Price)
            Destination.Cash = CsvEntry.FormatAmount(Source.Parcel.Cash)
            Destination.Weight = CsvEntry.FormatWeight({Source})
            Destination.Variab = Source.Parcel.Variab
        End Sub

    End Class
End Namespace
