' Address fields for a Czech Post export entry: two name lines, street, number, zip and city, all
' strings.
Namespace Tasks.Export.Parcel.CzechPost.Interfaces
    Public Interface IAddress

        Property Name1 As String
        Property Name2 As String
        Property Street As String
        Property Number As String
        Property Zip As String
        Property City As String

    End Interface

End Namespace
