' Turns the item-change form's toggle and value events into optional price and quantity changes on
' ItemChangeModel. Each change object exists only while its toggle is on. Type or value events
' that arrive while it is off are dropped, so the enabled event must come first.
Imports System.Data.Entity
Imports WinFormToolkit

Namespace Controllers.Form
Friend Class IntegrationAukroItemChangeFormController
    Inherits FormController(Of Models.Shop.Aukro.ItemChangeModel, ViewModels.Shop.Aukro.ItemChangeViewModel)

#Region "Constructor"

    Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

#End Region

#Region "Form"

    Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.Shop.Aukro.ItemChangeViewModel)

        Dim Form As New Forms.Shop.Aukro.ItemModifyForm

        AddHandler Form.PriceEnabled, AddressOf Form_PriceEnabled
        AddHandler Form.PriceTypeChanged, AddressOf Form_PriceTypeChanged
        AddHandler Form.PriceValueChanged, AddressOf Form_PriceValueChanged
        AddHandler Form.QuantityEnabled, AddressOf Form_QuantityEnabled
        AddHandler Form.QuantityTypeChanged, AddressOf Form_QuantityTypeChanged
        AddHandler Form.QuantityValueChanged, AddressOf Form_QuantityValueChanged

        Return Form

    End Function

    ''' <summary>
    ''' Turning on keeps an existing change along with its type and value. Turning off discards it,
    ''' so off-then-on starts from a new default object.
    ''' </summary>
    Private Sub Form_PriceEnabled(ByVal Value As Boolean)

        If Not Value Then

            Model.PriceChange = Nothing

        Else

            If Model.PriceChange Is Nothing Then

                Model.PriceChange = New Ralvaro.Platform.Integration.Aukro.AukroItemPriceChangeModel()

            End If

        End If

    End Sub

    Private Sub Form_PriceTypeChanged(ByVal Value As ViewModels.Shop.Aukro.ItemPriceChangeType)

        ' The same guard is on every setter below, so values sent before the toggle is enabled are
        ' lost rather than stored for later.
        If Model.PriceChange Is Nothing Then Exit Sub

        Model.PriceChange.Type = Value

    End Sub

    Private Sub Form_PriceValueChanged(ByVal Value As Decimal)

        If Model.PriceChange Is Nothing Then Exit Sub

        Model.PriceChange.Value = Value

    End Sub

    ''' <summary>
    ''' Same lifecycle as the price toggle, applied to QuantityChange.
    ''' </summary>
    Private Sub Form_QuantityEnabled(ByVal Value As Boolean)

        If Not Value Then

            Model.QuantityChange = Nothing

        Else

            If Model.QuantityChange Is Nothing Then

                Model.QuantityChange = New Ralvaro.Platform.Integration.Aukro.AukroItemQuantityChangeModel()

            End If

        End If

    End Sub

    Private Sub Form_QuantityTypeChanged(ByVal Value As ViewModels.Shop.Aukro.ItemQuantityChangeType)

        If Model.QuantityChange Is Nothing Then Exit Sub

        Model.QuantityChange.Type = Value

    End Sub

    Private Sub Form_QuantityValueChanged(ByVal Value As Integer)

        If Model.QuantityChange Is Nothing Then Exit Sub

        Model.QuantityChange.Value = Value

    End Sub

#End Region

#Region "ViewModel"

    Protected Overrides Function GetViewModel(ByVal Model As Models.Shop.Aukro.ItemChangeModel) As ViewModels.Shop.Aukro.ItemChangeViewModel

        ' Model is ignored and the view model starts blank, so nothing from existing price or
        ' quantity changes is passed to the form.
        Return New ViewModels.Shop.Aukro.ItemChangeViewModel()

    End Function

#End Region

End Class
End Namespace
