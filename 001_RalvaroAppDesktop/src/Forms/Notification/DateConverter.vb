' Turns a date value into a relative Czech label for WPF bindings. Convert measures the time
' elapsed until now, ConvertTimeWord chooses minutes, hours or days by the span's size, and the
' word helpers choose the noun form from the fractional total.
Imports System.Globalization
Imports System.Windows.Data

Namespace Forms.Notification
Public Class DateConverter
    Implements IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.Convert

        ' A future date gives a negative span, which falls into the under-one-minute branch.
        Dim SpanDifference As TimeSpan = DateTime.Now - CDate(value)
        If SpanDifference.TotalMinutes < 1 Then
            Return "Nyní"
        End If
        Return $"Před {ConvertTimeWord(SpanDifference)}"

    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
        Return New DateTime
    End Function

    Private Function ConvertTimeWord(Span As TimeSpan) As String

        If Span.TotalHours < 1 Then
            ' Span.Minutes is the whole-minute part, but the form is chosen from the fractional
            ' total: 1.5 minutes gives "1" with the singular form.
            Return $"{Span.Minutes} {ConvertMinuteWord(Span.TotalMinutes)}"
        ElseIf Span.TotalDays < 1 Then
            ' For example, 90 minutes gives TotalHours 1.5, so the count is 1 and the singular
            ' form is used.
            Return $"{Span.Hours} {ConvertHourWord(Span.TotalHours)}"
        Else
            Return $"{Span.Days} {ConvertDayWord(Span.TotalDays)}"
        End If

    End Function

    Private Function ConvertMinuteWord(TotalMinutes As Double) As String
        ' Totals below 2 always truncate to a count of 1, so the singular form matches the shown
        ' number.
        If TotalMinutes < 2 Then
            Return "minutou"
        End If
        Return "minutami"
    End Function

    Private Function ConvertHourWord(TotalHours As Double) As String
        If TotalHours < 2 Then
            Return "hodinou"
        End If
        Return "hodinami"
    End Function

    Private Function ConvertDayWord(TotalDays As Double) As String
        If TotalDays < 2 Then
            Return "dnem"
        End If
        Return "dny"
    End Function

End Class
End Namespace
