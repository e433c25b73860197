' Base for interim buy lists. It provides the buy toolbar and maps each buy to a row view model
' without passing the context. It disables edit and remove whenever the listed model is empty.
Imports Ralvaro.App.Desktop.Forms.Collection
Imports Ralvaro.App.Desktop.Adapters

Namespace Controllers.Form.Collection.Interim
Friend MustInherit Class BuyCollectionFormController(Of TSource)
    Inherits InterimCollectionFormController(Of TSource, Ralvaro.Platform.Database.Buy, ViewModels.BuyRowViewModel)

    ''' <summary>
    ''' Created at declaration, so its events are hooked as soon as the instance is built, unlike
    ''' the toolbars assigned in constructors.
    ''' </summary>
    Protected WithEvents ToolBar As New Forms.Collection.BuyToolBar

    Private ReadOnly ViewModelAdapter As New Adapters.BuyRowViewModelAdapter

    Protected Overrides ReadOnly Property ViewName() As String
        Get
            Return "collection_buy"
        End Get
    End Property

    Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
    End Sub

    Protected Overrides Function GetToolBar() As ToolStrip
        Return ToolBar
    End Function

    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.Buy) As ViewModels.BuyRowViewModel
        Return ViewModelAdapter.GetViewModel(Model)
    End Function

    Protected Overrides Sub RefreshView()
        MyBase.RefreshView()

        Dim Model = GetModel()

        With ToolBar
            .EditButton.Enabled = Model.Any
            .RemoveButton.Enabled = Model.Any
        End With
    End Sub
End Class
End Namespace
