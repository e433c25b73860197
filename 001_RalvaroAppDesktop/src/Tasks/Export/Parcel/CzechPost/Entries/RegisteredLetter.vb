' Row model for a registered letter, with twelve string properties at positions 1 to 12. The
' address, contact and weight properties implement IAddress, IContact and IWeight, so code typed
' against those interfaces can set them without knowing this class. It does not inherit from
' Standard, so its columns are declared separately here.
Namespace Tasks.Export.Parcel.CzechPost.Entries
    Public Class RegisteredLetter
        Implements Interfaces.IAddress
        Implements Interfaces.IContact
        Implements Interfaces.IWeight
        <CsvMember(1)> Public Property Name1 As String Implements Interfaces.IAddress.Name1
        <CsvMember(2)> Public Property Name2 As String Implements Interfaces.IAddress.Name2
        <CsvMember(3)> Public Property Street As String Implements Interfaces.IAddress.Street
        <CsvMember(4)> Public Property Number As String Implements Interfaces.IAddress.Number
        <CsvMember(5)> Public Property Zip As String Implements Interfaces.IAddress.Zip
        <CsvMember(6)> Public Property City As String Implements Interfaces.IAddress.City
        <CsvMember(7)> Public Property Price As String
        <CsvMember(8)> Public Property Cash As String
        <CsvMember(9)> Public Property Phone As String Implements Interfaces.IContact.Phone
        <CsvMember(10)> Public Property Email As String Implements Interfaces.IContact.Email
        <CsvMember(11)> Public Property Weight As String Implements Interfaces.IWeight.Weight
        ''' <summary>
        ''' Variab is the last column. Standard instead puts VariableSymbol at 9, which moves its
        ''' Phone and Email one position later than here.
        ''' </summary>
        <CsvMember(12)> Public Property Variab As String
    End Class
End Namespace
