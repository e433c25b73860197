Imports Ralvaro.Platform.Database

Namespace Tasks.Export.Parcel.CzechPost.Populators
    ''' <summary>
    ''' The parcel's columns, as for a standard parcel.
    ''' </summary>
    Friend Class Above30kgParcelPopulator
        Implements IPopulator(Of Entries.Above30kg)

        Public Sub Populate(ByVal Source As ParcelUnit, ByVal Destination As Entries.Above30kg) Implements IPopulator(Of Entries.Above30kg).Populate
            Call New StandardParcelPopulator().Populate(Source, Destination)
        End Sub

    End Class
End Namespace
