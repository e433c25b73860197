Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Ralvaro.App.Desktop.Tasks.Export.Parcel.CzechPost.Interfaces

Namespace Tasks.Export.Parcel
    ''' <summary>
    ''' The carriers' CSV entries: a line from an entry, and the fields the entries share.
    ''' </summary>
    Module CsvEntry

        ''' <summary>
        ''' The entry's CsvMember properties by position, separated by semicolons; a position that
        ''' no property takes stays an empty field. A field holding a semicolon, quote or line
        ''' break is quoted.
        ''' </summary>
        Public Function Compose(ByVal Entry As Object) As String
            Dim Members = Entry.GetType().GetProperties().Where(Function(x) x.IsDefined(GetType(CsvMemberAttribute))).ToDictionary(Function(x) x.GetCustomAttribute(Of CsvMemberAttribute)().Position)
            Return String.Join(";", Enumerable.Range(1, Members.Keys.Max()).Select(Function(x) If(Members.ContainsKey(x), GetField(Members(x), Entry), String.Empty)))
        End Function

        ''' <summary>
        ''' An enumeration value with a CsvValue is written as its text; others by the member's
        ''' Format and padded to its Padding.
        ''' </summary>
        Private Function GetField(ByVal Member As PropertyInfo, ByVal Entry As Object) As String
            Dim Attribute = Member.GetCustomAttribute(Of CsvMemberAttribute)()
            Dim Value = Member.GetValue(Entry)
            Dim CsvValue = If(TypeOf Value Is [Enum], Value.GetType().GetField(Value.ToString()).GetCustomAttribute(Of CsvValueAttribute)(), Nothing)
            Dim Text = If(CsvValue IsNot Nothing, CsvValue.CsvString, If(Attribute.Format = String.Empty, Convert.ToString(Value), String.Format("{0:" & Attribute.Format & "}", Value))).PadLeft(Attribute.Padding)
            If Text.IndexOfAny({";"c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then Text = """" & Text.Replace("""", """""") & """"
            Return Text
        End Function

        ''' <summary>
        ''' The company or the person on the first name line, the person under a company on the
        ''' second; the house number split off the street.
        ''' </summary>
        Public Sub PopulateAddress(ByVal Source As Ralvaro.Platform.Database.Parcel, ByVal Destination As IAddress)
            Dim Street = Regex.Match(Source.Street, "^(.*?)\s+(\d\S*)$")
            Destination.Name1 = Ralvaro.Platform.ParcelHelper.GetRecipientName(Source)
            Destination.Name2 = If(String.IsNullOrEmpty(Source.Company), String.Empty, (Source.Name & " " & Source.Surname).Trim())
            Destination.Street = If(Street.Success, Street.Groups(1).Value, Source.Street)
            Destination.Number = If(Street.Success, Street.Groups(2).Value, String.Empty)
            Destination.Zip = Source.Zip
            Destination.City = Source.City
        End Sub

        Public Sub PopulateContact(ByVal Source As Ralvaro.Platform.Database.Parcel, ByVal Destination As IContact)
            Destination.Phone = Source.Phone
            Destination.Email = Source.Email
        End Sub

        Public Function FormatAmount(ByVal Value As Decimal) As String
            Return Value.ToString("0.##")
        End Function

        ''' <summary>
        ''' The weights of the units in kilograms.
        ''' </summary>
        Public Function FormatWeight(ByVal Units As IEnumerable(Of Ralvaro.Platform.Database.ParcelUnit)) As String
            Return Units.Sum(Function(x) Ralvaro.Platform.ParcelHelper.GetWeight(x, Model.WeightUnitType.Kilogram)).ToString("0.###")
        End Function

    End Module
End Namespace
