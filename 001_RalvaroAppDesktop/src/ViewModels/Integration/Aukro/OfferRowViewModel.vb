' Holds one offer's data as a bindable row, with most values already formatted as strings for
' display, plus flags for delivery abroad, prepayment, promotion and the play and stop controls.
' Only Title raises PropertyChanged. Every other property is an auto-property, so a bound view
' sees its new value only when it reads the property again.
Imports System.ComponentModel
Namespace ViewModels.Integration.Aukro
Public Class OfferRowViewModel
    Implements INotifyPropertyChanged

    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Backing store for Title, written only through the Title setter so that each change raises
    ''' the event.
    ''' </summary>
    Private titleField As String

    Public Property CategoryString As String

    Public Property City As String

    Public Property Country As String

    Public Property DeliveryAbroad As Boolean

    Public Property DeliveryWhoPaysString As String

    Public Property Description As String

    Public Property FormString As String

    Public Property Id As Integer

    Public Property IdCategory As Nullable(Of Integer)

    Public Property LengthString As String

    Public Property PaymentPre As Boolean

    Public Property PriceBuyNowString As String

    Public Property PriceStartString As String

    Public Property PriceString As String

    Public Property PropagationBold As Boolean

    Public Property PropagationHighlight As Boolean

    Public Property PropagationPrior As Boolean

    Public Property QuantityString As String

    Public Property ShipmentDescription As String

    Public Property ShipmentTemplateString As String

    Public Property StatusString As String

    Public Property Title As String
        Get
            Return titleField
        End Get
        Set(value As String)
            titleField = value
            ' Raised even when the new value equals the old one, so a bound view refreshes on
            ' every assignment.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Title"))
        End Set
    End Property

    Public Property UnitString As String

    Public Property Zip As String

    Public Property PlayEnabled As Boolean

    Public Property StopEnabled As Boolean


End Class 'OfferRowViewModel
End Namespace
