''' <summary>
''' Holds the order count for one day-of-week number.
''' </summary>
Public Class SummaryWeek

  Public Property DayOfWeek As Integer

  Public Property OrderCount As Integer

End Class
