' Content builder for Above30kg entries. It gives the generic base its own parcel and unit
' populators, and CreateEntry supplies a blank entry for the base to fill.
Namespace Tasks.Export.Parcel.CzechPost.ContentBuilders
    Class Above30kgContentBuilder
        Inherits ContentBuilder(Of Entries.Above30kg)

        Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
            MyBase.New(New Populators.Above30kgParcelPopulator, New Populators.Above30kgUnitPopulator, DB)
        End Sub

        Protected Overrides Function CreateEntry() As Entries.Above30kg
            Return New Entries.Above30kg
        End Function
    End Class
End Namespace
