' Inherits the Above30kg columns, including Weight, and adds Width, Height and Depth at positions
' 30 to 32.
Namespace Tasks.Export.Parcel.CzechPost.Entries
    Public Class Above50kg
        Inherits Above30kg
        <CsvMember(30)> Public Property Width As String
        <CsvMember(31)> Public Property Height As String
        <CsvMember(32)> Public Property Depth As String
    End Class
End Namespace
