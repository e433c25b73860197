' Hosts the synchronization overview control inside a form and passes it the data it displays. On
' Load, the ViewModel property becomes the control's DataContext. The control's customer, order
' and product show requests are re-raised unchanged as this form's events, so the owner can open
' those records.
Imports System.Windows

Imports Ralvaro.App.Desktop.ViewModels.Synchronization

Namespace Forms.Synchronization
Public Class OverviewForm

#Region "Builders"
    Public Sub New()
        MyBase.New()

        ' Toto volání je vyžadováno návrhářem.
        InitializeComponent()

        ' Přidejte všechny inicializace po volání funkce InitializeComponent().

    End Sub
#End Region

#Region "Events"
    Public Event ShowCustomerRequest(ByVal Id As Integer)
    Public Event ShowOrderRequest(ByVal Id As Integer)
    Public Event ShowProductRequest(ByVal Id As Integer)
    Public Event ShowShopAukroItemRequest(ByVal Id As Long)
    Public Event ShowShopAukroOfferRequest(ByVal Id As Integer)
#End Region

#Region "Properties"
    Public Property ViewModel() As Ralvaro.App.Desktop.ViewModels.Synchronization.OverviewViewModel
#End Region

#Region "Methods"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' This binding happens only on Load, so ViewModel must be set before the form is shown.
        Me.OverviewControl.DataContext = Me.ViewModel
    End Sub

    Private Sub OverviewControl_ShowCustomerRequest(ByVal Id As Integer) Handles OverviewControl.ShowCustomerRequest
        RaiseEvent ShowCustomerRequest(Id)
    End Sub

    Private Sub OverviewControl_ShowOrderRequest(ByVal Id As Integer) Handles OverviewControl.ShowOrderRequest
        RaiseEvent ShowOrderRequest(Id)
    End Sub

    Private Sub OverviewControl_ShowProductRequest(ByVal Id As Integer) Handles OverviewControl.ShowProductRequest
        RaiseEvent ShowProductRequest(Id)
    End Sub
#End Region
End Class
End Namespace
