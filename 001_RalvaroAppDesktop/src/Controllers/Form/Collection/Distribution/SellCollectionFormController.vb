' Base for distribution sell lists. It shows sells as row view models and enables edit and remove
' only when rows exist. It also lets the user copy the selected sell through the sell form dialog.
' Edit and remove go to handler objects whose RefreshRequest and SelectRequest events are wired
' back to RefreshView and SelectEntity. Subclasses supply the add action.
Namespace Controllers.Form.Collection.Distribution
Friend MustInherit Class SellCollectionFormController(Of TEntity)
    Inherits DistributionCollectionFormController(Of TEntity, Ralvaro.Platform.Database.Sell, ViewModels.SellRowViewModel)

    Private WithEvents ToolBar As Forms.Collection.SellToolBar

    Private ReadOnly ModifyController As New Controllers.Collection.Entity.SellModifyHandler(DB)
    Private ReadOnly RemoveController As New Controllers.Collection.EntityRemoveHandler(Of Ralvaro.Platform.Database.Sell)(DB)

    Protected ReadOnly SellFactory As New Ralvaro.Platform.Database.Factories.SellFactory
    Protected ReadOnly SellFormController As New SellFormController(DB)

    Private ReadOnly ViewModelAdapter As New Adapters.SellRowViewModelAdapter

    Sub New(DB As Ralvaro.Platform.Database.Context)
        MyBase.New(DB)
        ToolBar = New Forms.Collection.SellToolBar
        AddHandler ModifyController.RefreshRequest, AddressOf RefreshView
        AddHandler ModifyController.SelectRequest, AddressOf SelectEntity
        AddHandler RemoveController.RefreshRequest, AddressOf RefreshView
    End Sub

    Protected Overrides ReadOnly Property ViewName() As String
        Get
            Return "collection_sell"
        End Get
    End Property

    Protected Overrides Function GetToolBar() As ToolStrip
        Return ToolBar
    End Function

    Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.Sell) As ViewModels.SellRowViewModel
        Return ViewModelAdapter.GetViewModel(Model, DB)
    End Function

    Protected Overrides Sub RefreshView()
        MyBase.RefreshView()

        Dim Model = GetModel()

        With ToolBar
            .EditButton.Enabled = Model.Any
            .RemoveButton.Enabled = Model.Any
        End With
    End Sub

    Private Sub CopyButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar.CopyRequest
        Dim Source = GetSelectedEntity()
        If Object.ReferenceEquals(Source, Nothing) Then Return

        ' Builds the new sell from the selected one. This method adds it to Collection and DB.Sell
        ' only after the dialog returns OK, so a cancelled copy is never added by this code.
        Dim Sell = SellFactory.Create(Source, DB, True)

        If SellFormController.ShowDialog(Sell) <> DialogResult.OK Then Return

        ' The copy goes into both the shown collection and the context's Sell set. Refreshing
        ' before selecting puts the new row into the grid before SelectEntity is asked to select
        ' it.
        Collection.Add(Sell)
        DB.Sell.Add(Sell)

        RefreshView()

        SelectEntity(Sell)
    End Sub

    Private Sub EditButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar.EditRequest
        Dim Entity = GetSelectedEntity()

        If Object.ReferenceEquals(Entity, Nothing) Then Return

        ModifyController.Modify(Entity)
    End Sub

    Private Sub RemoveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar.RemoveRequest
        ' Removal receives both the backing collection and the selection. The view is then redrawn
        ' through the handler's RefreshRequest.
        RemoveController.Remove(Collection, GetSelectedEntities())
    End Sub

    Protected MustOverride Sub ToolBar_AddRequest(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBar.AddRequest
End Class
End Namespace
