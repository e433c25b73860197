Namespace ViewModels.Integration
''' <summary>
''' The outcome of a Czech Post submission: whether the batch went through, and a row of columns
''' per parcel under the column titles.
''' </summary>
Friend Class CzechPostResultViewModel
    Public Property Success As Boolean
    Public Property Columns As String()
    Public Property Rows As IList(Of String())
End Class
End Namespace
