' Connects a grid of DealerServisBulk rows to create, modify and remove controllers and re-raises
' their refresh requests as this controller's own RefreshRequest, so the hosting view needs only
' one subscription. The grid is shared throughout: the key resolver feeds modify and remove, the
' key selector receives select requests from create and modify, and the print and parcel actions
' read the selected rows from it. Toolbar buttons reach these handlers only after GetToolBar has
' wired them. Print and parcel actions each open their own RalvaroContext and save only on the
' paths allowed below.
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.App.Desktop.Controllers.Entity.Factories
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey
Imports Ralvaro.App.Desktop.Controls.ToolBars
Imports Ralvaro.App.Desktop.Forms.Select
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.Platform.Drawing
Imports Ralvaro.App.Desktop.Controllers.Form.Collection.Distribution.ServisDealerBulk
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Database.Factories
Imports Ralvaro.Model
Imports System.Data.Entity
Imports Context = Ralvaro.Platform.Database.Context

Namespace Controllers.View
Class ServisDealerBulkViewController
    Implements IEntityViewController

    ''' <summary>
    ''' The sender is always this controller, whether the request came from an inner controller or
    ''' from a print or parcel action.
    ''' </summary>
    Public Event RefreshRequest As IEntityViewController.RefreshRequestEventHandler Implements IEntityViewController.RefreshRequest

    Private ReadOnly CreateController As ServisDealerBulkCreateController
    Private ReadOnly ModifyController As ServisDealerBulkModifyController
    Private ReadOnly RemoveController As EntityRemoveHandler(Of DealerServisBulk)
    Private ReadOnly Grid As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Holds the toolbar from the latest GetToolBar call; each call builds a new one, and earlier
    ''' toolbars stay wired to the same handlers.
    ''' </summary>
    Private Property ToolBar As ServisDealerBulkToolBar

    Public Sub New(Grid As System.Windows.Forms.DataGridView)
        Me.Grid = Grid

        ' Modify and remove share this resolver, so both act on the rows the grid currently
        ' identifies.
        Dim PrimaryKeyResolver = New PrimaryKeyResolver(Grid)
        Dim PrimaryKeySelector = New PrimaryKeySelector(Grid)

        CreateController = New ServisDealerBulkCreateController
        ModifyController = New ServisDealerBulkModifyController(PrimaryKeyResolver)
        RemoveController = New EntityRemoveHandler(Of DealerServisBulk)(PrimaryKeyResolver)

        ' These lambdas drop the inner controllers' arguments and re-raise with this controller as
        ' sender.
        AddHandler CreateController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
        AddHandler CreateController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
        AddHandler ModifyController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
        AddHandler ModifyController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
        AddHandler RemoveController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
    End Sub

    Function GetToolBar() As ToolStrip Implements IEntityViewController.GetToolBar
        Dim ToolBar = New ServisDealerBulkToolBar
        AddHandler ToolBar.CreateButtonClicked, AddressOf ToolBar_CreateButtonClicked
        AddHandler ToolBar.EditButtonClicked, AddressOf ToolBar_EditButtonClicked
        AddHandler ToolBar.RemoveButtonClicked, AddressOf ToolBar_RemoveButtonClicked
        AddHandler ToolBar.PrintButtonClicked, AddressOf ToolBar_PrintButtonClicked
        AddHandler ToolBar.ParcelCreateButtonClicked, AddressOf ToolBar_ParcelCreateButtonClicked
        AddHandler ToolBar.ParcelAddCodeButtonClicked, AddressOf ToolBar_ParcelAddCodeButtonClicked
        AddHandler ToolBar.ParcelDisplayButtonClicked, AddressOf ToolBar_ParcelDisplayButtonClicked

        Me.ToolBar = ToolBar

        Return ToolBar
    End Function

    Sub HandleLoadedEvent() Implements IEntityViewController.HandleLoadedEvent

    End Sub

    ''' <summary>
    ''' A select request runs the same modify flow as the Edit button; the arguments are passed
    ''' along but not used.
    ''' </summary>
    Sub HandleSelectRequest(e As EventArgs) Implements IEntityViewController.HandleSelectRequest
        ToolBar_EditButtonClicked(e)
    End Sub

    Private Sub ToolBar_CreateButtonClicked(e As EventArgs)
        CreateController.Create()
    End Sub

    Private Sub ToolBar_EditButtonClicked(e As EventArgs)
        ModifyController.Modify()
    End Sub

    Private Sub ToolBar_RemoveButtonClicked(e As EventArgs)
        Me.RemoveController.Execute()
    End Sub

    Private Sub ToolBar_PrintButtonClicked(e As EventArgs)
        ' A fresh context per click keeps the loaded entities, printing changes and the save
        ' inside this one action.
        Using DB = New RalvaroContext
            Dim Items = AdvancedGridViewHelper.GetSelectedEntities(Of DealerServisBulk)("servis_dealer_bulk", DB, Me.Grid)
            ' When the helper returns Nothing, the action ends without asking for a template and
            ' without saving.
            If Items IsNot Nothing Then

                Dim DocumentTemplate = New frmSelectListSpecification(New ServisDealerBulkDocumentTemplateSpecification(DB)).GetSelectedEntity(Of DocumentTemplate)
                If DocumentTemplate IsNot Nothing Then
                    Dim Controller = New PrintingController(DB)
                    Controller.Execute(Items, DocumentTemplate)
                End If

                ' SaveChanges runs even when the template dialog returned nothing, but the refresh
                ' is raised only when something was printed.
                DB.SaveChanges()
                If DocumentTemplate IsNot Nothing Then RaiseEvent RefreshRequest(Me)
            End If
        End Using
    End Sub

    Private Sub ToolBar_ParcelCreateButtonClicked(e As EventArgs)
        Using DB = New RalvaroContext
            Dim Controller = New ParcelCollectionFormController("Vytvoření zásilek k hromadným reklamacím", DB)
            Dim Items = AdvancedGridViewHelper.GetSelectedEntities(Of DealerServisBulk)("servis_dealer_bulk", DB, Me.Grid)
            If Items IsNot Nothing Then
                ' Parcels are added to the context before the dialog opens, e.g. three selected
                ' rows give three new parcels; unless the dialog returns OK, the context is
                ' disposed unsaved and they are dropped.
                Dim NewParcels = CreateParcels(Items, DB)
                If Controller.Show(Items, NewParcels) = DialogResult.OK Then
                    DB.SaveChanges()
                    RaiseEvent RefreshRequest(Me)
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Creates one parcel per item with ParcelFactory, in input order, and both returns it and adds
    ''' it to DB.Parcel; an empty input gives an empty list.
    ''' </summary>
    Private Function CreateParcels(Sells As IList(Of DealerServisBulk), DB As Context) As IList(Of Parcel)
        Dim NewParcels As New List(Of Parcel)
        Dim Factory = New ParcelFactory

        For Each Sell In Sells
            Dim NewParcel = Factory.Create(Sell, DB)

            NewParcels.Add(NewParcel)
            DB.Parcel.Add(NewParcel)
        Next
        Return NewParcels
    End Function

    Private Sub ToolBar_ParcelAddCodeButtonClicked(e As EventArgs)
        ' Acts on the grid directly with the same table key; no context is opened here.
        ParcelHelper.AddBarcode("servis_dealer_bulk", Grid)
    End Sub

    Private Sub ToolBar_ParcelDisplayButtonClicked(e As EventArgs)
        Using DB = New RalvaroContext
            Dim Controller = New ParcelCollectionFormController("Zásilky k hromadným reklamacím", DB)

            Dim Items = AdvancedGridViewHelper.GetSelectedEntities(Of DealerServisBulk)("servis_dealer_bulk", DB, Me.Grid)
            If Items IsNot Nothing Then
                ' Flattens the parcels of every selected item into one list, e.g. two items
                ' holding one and three parcels give four entries for the dialog.
                Dim Parcels = Items.SelectMany(Function(x) x.ParcelCollection).ToList
                ' Changes made in the dialog are saved and the grid refreshed only on OK.
                If Controller.Show(Items, Parcels) = DialogResult.OK Then
                    DB.SaveChanges()
                    RaiseEvent RefreshRequest(Me)
                End If
            End If
        End Using
    End Sub

End Class
End Namespace
