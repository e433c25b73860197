' Extends the generic form over a parcel view model with a Czech Post size. Callers can set the
' size and its enabled state, and they learn of changes through an event.
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.ViewModels

Namespace Controllers.Form

    Friend Interface IParcelForm
        Inherits IForm(Of ParcelViewModel)

        Event CzechPostSizeChanged(ByVal Value As String)

        WriteOnly Property CzechPostSize As String
        WriteOnly Property CzechPostSizeEnabled As Boolean

    End Interface

End Namespace
