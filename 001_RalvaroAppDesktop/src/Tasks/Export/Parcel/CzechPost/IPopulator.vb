' Copies data from a ParcelUnit into an export entry of type TEntry.
Imports Ralvaro.Platform.Database

Namespace Tasks.Export.Parcel.CzechPost

    Friend Interface IPopulator(Of TEntry)

        Sub Populate(ByVal Source As ParcelUnit, ByVal Destination As TEntry)

    End Interface

End Namespace
