Imports Ralvaro.Platform.Database

Namespace Tasks.Export.Parcel.CzechPost.Populators
    ''' <summary>
    ''' The unit's weight in kilograms.
    ''' </summary>
    Friend Class Above30kgUnitPopulator
        Implements IPopulator(Of Entries.Above30kg)

        Public Sub Populate(ByVal Source As ParcelUnit, ByVal Destination As Entries.Above30kg) Implements IPopulator(Of Entries.Above30kg).Populate
            ' FormatWeight sums whatever units it gets, so the one-element array gives just this
            ' unit's weight in kilograms, with up to three decimals.
            Destination.Weight = CsvEntry.FormatWeight({Source})
        End Sub

    End Class
End Namespace
