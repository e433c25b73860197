' Binds the customer service status list to the statuses tracked by the database context. A status
' counts as used when the customer service panel selects it as its completion status or any
' customer service record refers to it by Id. Initialize must run first, since IsEntityUsed reads
' the stored panel.
Imports Ralvaro.App.Desktop.Forms.App
Imports Ralvaro.App.Desktop.Forms.Sell
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.ViewModels.Sell
Imports Ralvaro.Platform.Database
Imports Ralvaro.Model
Imports WinFormToolkit
Imports Ralvaro.App.Forms
Imports System.Linq
Imports System.Data.Entity

Namespace Forms.Setting.Servis.Customer
    Friend Class StatusListControl
        Inherits SequenceListControl(Of ServisCustomerStatus)
        Private ServisCustomerPanel As ServisCustomerPanel
        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "servis_customer_status"
            End Get
        End Property
        Protected Overrides ReadOnly Property DisplayMember As String
            Get
                Return "Value"
            End Get
        End Property
        Protected Overrides ReadOnly Property EntityUsedMessage As String
            Get
                Return "Stav nelze smazat, existuje reklamace s tímto stavem nebo stav je používán ve funkci vyřídit."
            End Get
        End Property
        Public Overloads Sub Initialize(ServisCustomerPanel As ServisCustomerPanel, DB As Model.Context)
            ' MyBase is used because this class declares its own Initialize overload, and the base
            ' overload takes the binding list view and the context.
            MyBase.Initialize(New Equin.ApplicationFramework.BindingListView(Of ServisCustomerStatus)(DB.ServisCustomerStatus.Local.ToBindingList), DB)
            Me.ServisCustomerPanel = ServisCustomerPanel
        End Sub
        Public Overrides Function IsEntityUsed(Entity As ServisCustomerStatus) As Boolean
            ' OrElse skips the database count when the panel selection already matches.
            Return ServisCustomerPanel.cbServisCustomerCompleteStatus.SelectedItem Is Entity OrElse DB.CustomerServis.Where(Function(S) S.IdStatus = Entity.Id).Count > 0
        End Function
    End Class
End Namespace
