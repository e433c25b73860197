' Content builder for Standard entries. CreateEntry supplies a blank Standard entry for the base
' to fill.
Namespace Tasks.Export.Parcel.CzechPost.ContentBuilders
    Class StandardContentBuilder
        Inherits ContentBuilder(Of Entries.Standard)

        Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
            ' Both populator arguments are separate StandardParcelPopulator instances.
            MyBase.New(New Populators.StandardParcelPopulator, New Populators.StandardParcelPopulator, DB)
        End Sub

        Protected Overrides Function CreateEntry() As Entries.Standard
            Return New Entries.Standard
        End Function
    End Class
End Namespace
