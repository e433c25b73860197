''' <summary>
''' Holds the buy and sell totals for one year and month.
''' </summary>
Public Class SummaryMonth

  Public Property Year As Integer

  Public Property Month As Integer

  Public Property Buy As Decimal

  Public Property Sell As Decimal

End Class
