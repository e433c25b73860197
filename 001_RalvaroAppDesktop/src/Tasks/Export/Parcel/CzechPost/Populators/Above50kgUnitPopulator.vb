Imports Ralvaro.Platform.Database

Namespace Tasks.Export.Parcel.CzechPost.Populators
    ''' <summary>
    ''' The unit's weight in kilograms and its size in centimetres.
    ''' </summary>
    Friend Class Above50kgUnitPopulator
        Implements IPopulator(Of Entries.Above50kg)

        Public Sub Populate(ByVal Source As ParcelUnit, ByVal Destination As Entries.Above50kg) Implements IPopulator(Of Entries.Above50kg).Populate
            ' Metres are multiplied by 100 to give centimetres, and any other size unit is written
            ' as it stands; for example, 0.45 m becomes 45.
            Dim Factor = If(Source.SizeUnit = Model.SizeUnitType.Meter, 100D, 1D)
            Destination.Weight = CsvEntry.FormatWeight({Source})
            ' Format "0.#" keeps at most one decimal and drops a zero one; for example, 45.26
            ' gives 45.3 and 45.0 gives 45.
            Destination.Width = (Source.SizeWidth * Factor).ToString("0.#")
            Destination.Height = (Source.SizeHeight * Factor).ToString("0.#")
            Destination.Depth = (Source.SizeDepth * Factor).ToString("0.#")
        End Sub

    End Class
End Namespace
