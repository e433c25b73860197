' Base row model with twelve string properties at positions 1 to 12. Address fields implement
' IAddress and contact fields implement IContact. Above30kg and Above50kg inherit these columns
' and add weight and dimensions at higher positions.
Namespace Tasks.Export.Parcel.CzechPost.Entries
    Public Class Standard
        Implements Interfaces.IAddress
        Implements Interfaces.IContact
        <CsvMember(1)> Public Property Name1 As String Implements Interfaces.IAddress.Name1
        <CsvMember(2)> Public Property Name2 As String Implements Interfaces.IAddress.Name2
        <CsvMember(3)> Public Property Street As String Implements Interfaces.IAddress.Street
        <CsvMember(4)> Public Property Number As String Implements Interfaces.IAddress.Number
        <CsvMember(5)> Public Property Zip As String Implements Interfaces.IAddress.Zip
        <CsvMember(6)> Public Property City As String Implements Interfaces.IAddress.City
        <CsvMember(7)> Public Property Price As String
        <CsvMember(8)> Public Property Cash As String
        <CsvMember(9)> Public Property VariableSymbol As String
        <CsvMember(10)> Public Property Phone As String Implements Interfaces.IContact.Phone
        <CsvMember(11)> Public Property Email As String Implements Interfaces.IContact.Email
        ''' <summary>
        ''' Like every column here, Count is a String, so a numeric quantity must be converted
        ''' before it is assigned.
        ''' </summary>
        <CsvMember(12)> Public Property Count As String
    End Class
End Namespace
