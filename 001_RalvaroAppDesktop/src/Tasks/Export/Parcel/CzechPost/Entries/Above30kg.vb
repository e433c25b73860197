' Adds a Weight column at position 20 to the Standard columns, and exposes it through IWeight.
Namespace Tasks.Export.Parcel.CzechPost.Entries
    Public Class Above30kg
        Inherits Standard
        Implements Interfaces.IWeight
        <CsvMember(20)> Public Property Weight As String Implements Interfaces.IWeight.Weight
    End Class
End Namespace
