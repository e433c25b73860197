' Phone and email strings for a Czech Post export entry.
Namespace Tasks.Export.Parcel.CzechPost.Interfaces
    Public Interface IContact

        Property Phone As String
        Property Email As String

    End Interface

End Namespace
