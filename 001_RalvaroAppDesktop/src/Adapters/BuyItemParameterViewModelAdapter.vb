' Turns a buy item's configuration collection into one display string whose entries are joined by
' "; ".
Imports Ralvaro.Platform.Database

Namespace Adapters
    Public Class BuyItemParameterViewModelAdapter
        Public Function GetViewModel(Model As BuyItem) As String
            Dim Lines As New List(Of String)

            ' With two or more configurations, each entry gets its quantity as a prefix, so
            ' quantities 2 and 3 give "2x (A); 3x (B)". A single configuration shows only its
            ' text, and no configurations give an empty string.
            If Model.ConfigurationCollection.Count > 1 Then
                For Each Configuration In Model.ConfigurationCollection
                    Lines.Add($"{ Configuration.Quantity }x ({ Configuration.ProductConfiguration.ToString })")
                Next

            ElseIf Model.ConfigurationCollection.Count = 1 Then
                Lines.Add(Model.ConfigurationCollection.First.ProductConfiguration.ToString)

            End If

            Return String.Join("; ", Lines.ToArray)
        End Function
    End Class
End Namespace
