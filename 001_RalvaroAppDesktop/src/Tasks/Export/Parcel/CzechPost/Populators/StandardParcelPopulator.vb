Imports Ralvaro.Platform.Database

Namespace Tasks.Export.Parcel.CzechPost.Populators
    ''' <summary>
    ''' Address, contact, declared price, cash on delivery, variable symbol and the number of
    ''' units; the same for every unit, so it serves as the unit populator too.
    ''' </summary>
    Friend Class StandardParcelPopulator
        Implements IPopulator(Of Entries.Standard)

        Public Sub Populate(ByVal Source As ParcelUnit, ByVal Destination As Entries.Standard) Implements IPopulator(Of Entries.Standard).Populate
            CsvEntry.PopulateAddress(Source.Parcel, Destination)
            CsvEntry.PopulateContact(Source.Parcel, Destination)
            Destination.Price = CsvEntry.FormatAmount(Source.Parcel.Price)
            Destination.Cash = CsvEntry.FormatAmount(Source.Parcel.Cash)
            Destination.VariableSymbol = Source.Parcel.Variab
            Destination.Count = Math.Max(Source.Parcel.Units.Count, 1).ToString()
        End Sub

    End Class
End Namespace
