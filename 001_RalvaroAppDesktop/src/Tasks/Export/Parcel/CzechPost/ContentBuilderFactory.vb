' Maps an EntryType to the concrete content builder for that kind of item. Every builder is given
' the same database context passed in by the caller.
Namespace Tasks.Export.Parcel.CzechPost
    Class ContentBuilderFactory
        Public Shared Function Instantiate(ByVal Type As EntryType, ByVal DB As Ralvaro.Platform.Database.Context) As IContentBuilder
            Select Case Type
                Case EntryType.RegisteredLetter : Return New ContentBuilders.RegisteredLetterContentBuilder(DB)
                Case EntryType.Standard : Return New ContentBuilders.StandardContentBuilder(DB)
                Case EntryType.Above30kg : Return New ContentBuilders.Above30kgContentBuilder(DB)
                Case EntryType.Above50kg : Return New ContentBuilders.Above50kgContentBuilder(DB)
                ' Any EntryType value without a case here throws NotImplementedException, so each
                ' new entry type needs a line in this Select.
                Case Else : Throw New NotImplementedException
            End Select
        End Function
    End Class
End Namespace
