' Weight for a Czech Post export entry, held as a string, not a number.
Namespace Tasks.Export.Parcel.CzechPost.Interfaces
    Public Interface IWeight

        Property Weight As String

    End Interface

End Namespace
