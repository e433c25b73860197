' Backs a product form: a per-language title, a description, and the state of the offer
' integration. Each enable flag stores its backing field and then raises PropertyChanged with its
' own name, so bound play and stop controls refresh. The offer list is a BindingList that reports
' its own item changes. Title and Description raise no notification.
Imports System.ComponentModel
Imports Ralvaro.App.Desktop.ViewModels.Integration.Aukro

Namespace ViewModels
    Public Class ProductViewModel
        Implements INotifyPropertyChanged
        Public Property Title As LanguageViewModel
        Public Property Description As String

        Public Property IntegrationAukroOfferPlayEnabled As Boolean
            Set(value As Boolean)
                _IntegrationAukroOfferPlayEnabled = value
                ' The string must match the property name exactly, or bindings miss the change.
                ' The event fires even when the value is unchanged.
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("IntegrationAukroOfferPlayEnabled"))
            End Set
            Get
                Return _IntegrationAukroOfferPlayEnabled
            End Get
        End Property
        Public Property IntegrationAukroOfferStopEnabled As Boolean
            Set(value As Boolean)
                _IntegrationAukroOfferStopEnabled = value
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("IntegrationAukroOfferStopEnabled"))
            End Set
            Get
                Return _IntegrationAukroOfferStopEnabled
            End Get
        End Property
        ''' <summary>
        ''' The New initializer creates the list with the object; assigning a new list raises no
        ''' PropertyChanged.
        ''' </summary>
        Public Property IntegrationAukroOfferCollection As New ComponentModel.BindingList(Of OfferRowViewModel)

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Private _IntegrationAukroOfferPlayEnabled As Boolean
        Private _IntegrationAukroOfferStopEnabled As Boolean

    End Class
End Namespace
