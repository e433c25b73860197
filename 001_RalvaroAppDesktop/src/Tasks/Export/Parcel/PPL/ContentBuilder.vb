Imports Ralvaro.App.Desktop.Tasks.Export.Parcel.CzechPost.Interfaces

Namespace Tasks.Export.Parcel.PPL
    ''' <summary>
    ''' The CSV of PPL's parcel import: a line per parcel, with its number of packages and their
    ''' total weight.
    ''' </summary>
    Friend Class ContentBuilder

        ''' <summary>
        ''' Unlike the Czech Post builder, each parcel yields exactly one line whatever its units.
        ''' Every line from Compose ends with a line break, and no parcels give an empty string.
        ''' </summary>
        Public Function Build(ByVal Parcels As IEnumerable(Of Ralvaro.Platform.Database.Parcel)) As String
            Dim Result As New Text.StringBuilder
            For Each Item In Parcels
                ' Count is at least 1, so a parcel without units still declares one package, while
                ' its Weight, summed over no units, comes out as "0". Reference is the parcel's
                ' Id.
                Dim Entry As New Entry With {
                    .Reference = Item.Id.ToString(),
                    .Country = Item.CountryCode,
                    .Count = Math.Max(Item.Units.Count, 1).ToString(),
                    .Weight = CsvEntry.FormatWeight(Item.Units),
                    .Cash = CsvEntry.FormatAmount(Item.Cash),
                    .Variab = Item.Variab
                }
                ' Country is not a member of IAddress, so these helpers leave the value set from
                ' CountryCode above untouched.
                CsvEntry.PopulateAddress(Item, Entry)
                CsvEntry.PopulateContact(Item, Entry)
                Result.AppendLine(CsvEntry.Compose(Entry))
            Next
            Return Result.ToString()
        End Function

    End Class

    ''' <summary>
    ''' A line of the PPL import.
    ''' </summary>
    Friend Class Entry
        Implements IAddress, IContact
        ''' <summary>
        ''' Compose orders the fields by these positions, not by the order they are declared in.
        ''' They run from 1 to 14 without a gap, so a renumbering that skips a position leaves an
        ''' empty field there.
        ''' </summary>
        <CsvMember(1)> Public Property Reference As String
        <CsvMember(2)> Public Property Name1 As String Implements IAddress.Name1
        <CsvMember(3)> Public Property Name2 As String Implements IAddress.Name2
        <CsvMember(4)> Public Property Street As String Implements IAddress.Street
        <CsvMember(5)> Public Property Number As String Implements IAddress.Number
        <CsvMember(6)> Public Property City As String Implements IAddress.City
        <CsvMember(7)> Public Property Zip As String Implements IAddress.Zip
        <CsvMember(8)> Public Property Country As String
        <CsvMember(9)> Public Property Phone As String Implements IContact.Phone
        <CsvMember(10)> Public Property Email As String Implements IContact.Email
        <CsvMember(11)> Public Property Count As String
        <CsvMember(12)> Public Property Weight As String
        <CsvMember(13)> Public Property Cash As String
        <CsvMember(14)> Public Property Variab As String
    End Class
End Namespace
