' Lists the Buy records tied to a source entity and drives them from a BuyToolBar. Copy, edit and
' remove are handled here, and adding is left to subclasses. The constructor builds the toolbar
' and the modify and remove handlers, then subscribes RefreshView and SelectEntity to their
' request events, so a handler can redraw the list and reselect a row after it acts. Rows become
' BuyRowViewModel objects through the adapter. Button states follow whether the collection holds
' any buy.
Imports System.Data.Entity
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Database.Extensions
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Forms.Collection
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.App.Desktop.Controllers.Collection
Imports Ralvaro.App.Desktop.Controllers.Collection.Entity
Imports Ralvaro.App.Desktop.Extensions
Imports Ralvaro.App.Desktop.Model
Imports Ralvaro.App.Desktop.Adapters
Imports Ralvaro.App.Desktop.ViewModels

Namespace Controllers.Form.Collection.Distribution

    Friend MustInherit Class BuyCollectionFormController(Of TEntity)
        Inherits DistributionCollectionFormController(Of TEntity, Ralvaro.Platform.Database.Buy, BuyRowViewModel)

        Public Sub New(DB As Context)
            MyBase.New(DB)
            ToolBar = New BuyToolBar
            ModifyController = New BuyModifyHandler(DB)
            RemoveController = New Controllers.Collection.EntityRemoveHandler(Of Ralvaro.Platform.Database.Buy)(DB)
            ' When the modify handler raises these events, the list is redrawn and the edited buy
            ' is selected again.
            AddHandler ModifyController.RefreshRequest, AddressOf RefreshView
            AddHandler ModifyController.SelectRequest, AddressOf SelectEntity
            ' The remove handler gets only a refresh hook, because after a removal there is no
            ' single row to reselect.
            AddHandler RemoveController.RefreshRequest, AddressOf RefreshView
            BuyFactory = New Factories.BuyFactory
            BuyViewModelAdapter = New BuyRowViewModelAdapter
        End Sub

        Private WithEvents ToolBar As BuyToolBar

        Private ReadOnly ModifyController As BuyModifyHandler
        Private ReadOnly RemoveController As Controllers.Collection.EntityRemoveHandler(Of Ralvaro.Platform.Database.Buy)
        Private ReadOnly BuyFactory As Factories.BuyFactory
        Private ReadOnly BuyViewModelAdapter As BuyRowViewModelAdapter

        ''' <summary>
        ''' Subclasses override this without a Handles clause. The Handles clause here, on the
        ''' WithEvents ToolBar field, routes AddRequest to whichever override is running.
        ''' </summary>
        Protected MustOverride Sub ToolBar_AddRequest(sender As Object, e As EventArgs) Handles ToolBar.AddRequest

        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "collection_buy"
            End Get
        End Property


        Protected Overrides Function GetToolBar() As ToolStrip
            Return Me.ToolBar
        End Function

        Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.Buy) As BuyRowViewModel
            Return Me.BuyViewModelAdapter.GetViewModel(Model)
        End Function

        ''' <summary>
        ''' Copy, edit and remove all need a row to act on, so they are disabled when the collection
        ''' is empty, for example after the last buy has been removed.
        ''' </summary>
        Protected Overrides Sub RefreshView()
            MyBase.RefreshView()
            Me.ToolBar.CopyButton.Enabled = Me.Collection.Any()
            Me.ToolBar.EditButton.Enabled = Me.Collection.Any()
            Me.ToolBar.RemoveButton.Enabled = Me.Collection.Any()
        End Sub

        ''' <summary>
        ''' The factory builds the copy from the selected buy, and a fresh BuyFormController shows
        ''' it. Only an OK result adds it to the on-screen collection and to DB.Buy, so a cancelled
        ''' copy reaches neither. The refresh runs before SelectEntity so the new row is in the view
        ''' when it is selected.
        ''' </summary>
        Private Sub Toolbar_CopyRequest(sender As Object, e As EventArgs) Handles ToolBar.CopyRequest
            Dim SelectedModel As Ralvaro.Platform.Database.Buy = Me.GetSelectedEntity
            If SelectedModel Is Nothing Then Return
            Dim NewBuy As Ralvaro.Platform.Database.Buy = BuyFactory.Create(SelectedModel, DB)
            Dim BuyForm As New BuyFormController(DB)
            If BuyForm.ShowDialog(NewBuy) <> DialogResult.OK Then Return
            Me.Collection.Add(NewBuy)
            DB.Buy.Add(NewBuy)
            RefreshView()
            SelectEntity(NewBuy)
        End Sub

        Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles ToolBar.EditRequest
            Dim SelectedModel As Ralvaro.Platform.Database.Buy = Me.GetSelectedEntity
            If SelectedModel Is Nothing Then Return
            ModifyController.Modify(SelectedModel)
        End Sub

        ''' <summary>
        ''' The whole selection goes to the remove handler, whose RefreshRequest event the
        ''' constructor wired to RefreshView.
        ''' </summary>
        Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles ToolBar.RemoveRequest
            RemoveController.Remove(Me.Collection, Me.GetSelectedEntities)
        End Sub


    End Class

End Namespace
