' Content builder for Above50kg entries. It passes the Above50kg parcel and unit populators to the
' base, and CreateEntry supplies a blank entry to populate.
Namespace Tasks.Export.Parcel.CzechPost.ContentBuilders
    Class Above50kgContentBuilder
        Inherits ContentBuilder(Of Entries.Above50kg)

        Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
            MyBase.New(New Populators.Above50kgParcelPopulator, New Populators.Above50kgUnitPopulator, DB)
        End Sub

        Protected Overrides Function CreateEntry() As Entries.Above50kg
            Return New Entries.Above50kg
        End Function
    End Class
End Namespace
