' Content builder for registered letters. CreateEntry returns a fresh RegisteredLetter for the
' base to fill.
Namespace Tasks.Export.Parcel.CzechPost.ContentBuilders
    Class RegisteredLetterContentBuilder
        Inherits ContentBuilder(Of Entries.RegisteredLetter)

        Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
            ' Both populator arguments receive a separate RegisteredLetterParcelPopulator
            ' instance. No unit-specific populator is passed.
            MyBase.New(New Populators.RegisteredLetterParcelPopulator, New Populators.RegisteredLetterParcelPopulator, DB)
        End Sub

        Protected Overrides Function CreateEntry() As Entries.RegisteredLetter
            Return New Entries.RegisteredLetter
        End Function
    End Class
End Namespace
