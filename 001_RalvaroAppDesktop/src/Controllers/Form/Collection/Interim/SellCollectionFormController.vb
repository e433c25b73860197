' Common base for lists whose rows are orders: it fixes the view name, creates the order toolbar
' and turns each order into a row view model through an adapter, leaving the row source and title
' to subclasses.
Namespace Controllers.Form.Collection.Interim
    Friend MustInherit Class SellCollectionFormController(Of TSource)
        Inherits Ralvaro.App.Desktop.Controllers.Form.Collection.InterimCollectionFormController(Of TSource, Ralvaro.Platform.Database.Sell, ViewModels.SellRowViewModel)

        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "collection_sell"
            End Get
        End Property

        Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)

            ' ToolBar is declared WithEvents, so assigning it here is what lets the subclasses'
            ' Handles ToolBar clauses receive its events.
            ToolBar = New Forms.Collection.SellToolBar()
            ViewModelAdapter = New Ralvaro.App.Desktop.Adapters.SellRowViewModelAdapter()
        End Sub

        Protected Overrides Function GetToolBar() As ToolStrip
            Return ToolBar
        End Function

        Private ReadOnly ViewModelAdapter As Ralvaro.App.Desktop.Adapters.SellRowViewModelAdapter
        Protected Overrides Function GetViewModel(ByVal Model As Ralvaro.Platform.Database.Sell) As ViewModels.SellRowViewModel
            Return ViewModelAdapter.GetViewModel(Model, DB)
        End Function

        Protected Overrides Sub RefreshView()
            MyBase.RefreshView()

            Dim ModelCollection As ICollection(Of Ralvaro.Platform.Database.Sell) = GetModel()

            ' GetModel is read again after the base refresh, so Edit and Remove are enabled only
            ' when at least one order is listed.
            ToolBar.EditButton.Enabled = ModelCollection.Any()
            ToolBar.RemoveButton.Enabled = ModelCollection.Any()
        End Sub

#Region "Property ToolBar"
        Protected WithEvents ToolBar As Forms.Collection.SellToolBar
#End Region
    End Class
End Namespace
