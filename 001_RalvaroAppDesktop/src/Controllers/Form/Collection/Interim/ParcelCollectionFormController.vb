' Shared base for lists of parcels that belong to a source entity. They are shown in an editable
' collection form with a parcel toolbar, and an adapter builds the rows. After each refresh, edit
' and remove are enabled only when the list holds at least one parcel.
Imports Ralvaro.Platform.Database

Namespace Controllers.Form.Collection.Interim
    Friend MustInherit Class ParcelCollectionFormController(Of TSource)
        Inherits InterimCollectionFormController(Of TSource, Parcel, ViewModels.ParcelRowViewModel)

        ''' <summary>
        ''' The toolbar is created in its declaration, so it already exists when the base
        ''' constructor runs and before any refresh.
        ''' </summary>
        Protected WithEvents ToolBar As New Forms.Collection.ParcelToolBar
        Private ParcelRowAdapter As New Adapters.ParcelRowViewModelAdapter

        Private PrintController As New Controllers.Invoice.InvoicePrintController(DB)

        Public Sub New(ByVal DB As Context)
            MyBase.New(DB)
        End Sub

        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "order_parcel"
            End Get
        End Property

        Protected Overrides Function GetToolBar() As ToolStrip
            Return ToolBar
        End Function

        Protected Overrides Function GetViewModel(ByVal Model As Parcel) As ViewModels.ParcelRowViewModel
            Return ParcelRowAdapter.GetViewModel(Model, DB)
        End Function

        Protected Overrides Sub RefreshView()
            MyBase.RefreshView()

            Dim Model = Me.GetModel

            ' Both buttons follow the same rule: with no parcels there is nothing to edit or
            ' remove.
            ToolBar.EditButton.Enabled = Model.Any
            ToolBar.RemoveButton.Enabled = Model.Any
        End Sub

    End Class
End Namespace
