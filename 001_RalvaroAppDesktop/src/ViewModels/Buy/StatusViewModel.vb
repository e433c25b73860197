' Plain data for a purchase status: its title, stock type, final flag and display colour.
Imports Ralvaro.Model

Namespace ViewModels.Buy
Public Class StatusViewModel
    Public Property Title As String
    Public Property Stock As BuyStatusStockType
    Public Property Final As Boolean
    Public Property Color As Drawing.Color
End Class
End Namespace
