Namespace ViewModels
    ''' <summary>
    ''' Holds two dates and does not check that FromDate comes before ToDate.
    ''' </summary>
    Public Class DateRangeViewModel

        Public Property FromDate As Date
        Public Property ToDate As Date

    End Class
End Namespace
