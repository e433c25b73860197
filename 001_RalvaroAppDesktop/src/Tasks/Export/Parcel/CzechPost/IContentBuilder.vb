' Turns a sequence of database parcels into a single string of Czech Post export content.
Imports Ralvaro.App.Desktop.Platform
Imports Ralvaro.Platform.Database

Namespace Tasks.Export.Parcel.CzechPost

    Friend Interface IContentBuilder

        Function Build(ByVal Parcels As IEnumerable(Of Ralvaro.Platform.Database.Parcel)) As String

    End Interface

End Namespace
