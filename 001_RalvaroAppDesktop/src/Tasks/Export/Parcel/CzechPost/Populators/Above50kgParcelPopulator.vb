Imports Ralvaro.Platform.Database

Namespace Tasks.Export.Parcel.CzechPost.Populators
    ''' <summary>
    ''' The parcel's columns, as for a standard parcel.
    ''' </summary>
    Friend Class Above50kgParcelPopulator
        Implements IPopulator(Of Entries.Above50kg)

        Public Sub Populate(ByVal Source As ParcelUnit, ByVal Destination As Entries.Above50kg) Implements IPopulator(Of Entries.Above50kg).Populate
            Call New StandardParcelPopulator().Populate(Source, Destination)
        End Sub

    End Class
End Namespace
