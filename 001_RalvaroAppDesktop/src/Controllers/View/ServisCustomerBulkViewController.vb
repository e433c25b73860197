' Connects a toolbar and a DataGridView of CustomerServisBulk rows to create, edit, remove,
' completion, export, mail, print and parcel actions. The constructor wires the create, modify and
' remove controllers once, and re-raises their refresh requests as this controller's own
' RefreshRequest. Toolbar buttons reach the handlers here only after GetToolBar has built a
' toolbar. Each action that touches the database opens its own RalvaroContext for that click and
' disposes it when the Using block ends. The parcel actions save only when their dialog returns
' OK.
Imports System.Data.Entity
Imports Ralvaro.App.Desktop.Controls.ToolBars
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.App.Desktop.Controllers.Form.Collection.Distribution.ServisCustomerBulk
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Forms.Select
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.Platform.Drawing
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Database.Factories
Imports Ralvaro.App.Desktop.Controllers.View
Imports Context = Ralvaro.Platform.Database.Context

Namespace Controllers.View
Friend Class ServisCustomerBulkViewController
    Implements IEntityViewController

    Public Event RefreshRequest As IEntityViewController.RefreshRequestEventHandler Implements IEntityViewController.RefreshRequest

    Private ReadOnly CreateController As ServisCustomerBulkCreateController
    Private ReadOnly ModifyController As ServisCustomerBulkModifyController
    Private ReadOnly RemoveController As EntityRemoveHandler(Of CustomerServisBulk)

    Private ReadOnly Grid As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Holds the toolbar from the latest GetToolBar call, and each call replaces it.
    ''' </summary>
    Private Property ToolBar As ServisCustomerBulkToolBar

    Public Sub New(Grid As System.Windows.Forms.DataGridView)
        Me.Grid = Grid

        ' Modify and remove read the row key through this one resolver, and both create and modify
        ' send their SelectRequest events to this one selector, so all of them act on the same
        ' grid.
        Dim PrimaryKeyResolver As New PrimaryKeyResolver(Grid)
        Dim PrimaryKeySelector As New PrimaryKeySelector(Grid)

        ' This controller gets no resolver, so nothing here hands it the grid's current key.
        CreateController = New ServisCustomerBulkCreateController()

        ModifyController = New ServisCustomerBulkModifyController(PrimaryKeyResolver)
        RemoveController = New EntityRemoveHandler(Of CustomerServisBulk)(PrimaryKeyResolver)

        ' The parameterless lambdas drop the sub-controller's event arguments and raise
        ' RefreshRequest with this controller as the sender.
        AddHandler CreateController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
        AddHandler CreateController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
        AddHandler ModifyController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
        AddHandler ModifyController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
        AddHandler RemoveController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
    End Sub

    ''' <summary>
    ''' Builds a new toolbar on every call, and only that instance gets these handlers.
    ''' </summary>
    Public Function GetToolBar() As ToolStrip Implements IEntityViewController.GetToolBar
        Dim ToolBar As New ServisCustomerBulkToolBar

        AddHandler ToolBar.CreateButtonClicked, AddressOf ToolBar_CreateButtonClicked
        AddHandler ToolBar.EditButtonClicked, AddressOf ToolBar_EditButtonClicked
        AddHandler ToolBar.RemoveButtonClicked, AddressOf ToolBar_RemoveButtonClicked
        AddHandler ToolBar.CompletionButtonClicked, AddressOf ToolBar_CompletionButtonClicked
        AddHandler ToolBar.ExportButtonClicked, AddressOf ToolBar_ExportButtonClicked
        AddHandler ToolBar.MailButtonClicked, AddressOf ToolBar_MailButtonClicked
        AddHandler ToolBar.PrintButtonClicked, AddressOf ToolBar_PrintButtonClicked
        AddHandler ToolBar.ParcelCreateButtonClicked, AddressOf ToolBar_ParcelCreateButtonClicked
        AddHandler ToolBar.ParcelAddCodeButtonClicked, AddressOf ToolBar_ParcelAddCodeButtonClicked
        AddHandler ToolBar.ParcelDisplayButtonClicked, AddressOf ToolBar_ParcelDisplayButtonClicked

        Me.ToolBar = ToolBar

        Return ToolBar
    End Function

    Public Sub HandleLoadedEvent() Implements IEntityViewController.HandleLoadedEvent
    End Sub

    ''' <summary>
    ''' A select request from the view is handled exactly like pressing Edit.
    ''' </summary>
    Public Sub HandleSelectRequest(e As EventArgs) Implements IEntityViewController.HandleSelectRequest
        ToolBar_EditButtonClicked(e)
    End Sub

    Private Sub ToolBar_CreateButtonClicked(e As EventArgs)
        CreateController.Create()
    End Sub

    Private Sub ToolBar_EditButtonClicked(e As EventArgs)
        ModifyController.Modify()
    End Sub

    Private Sub ToolBar_RemoveButtonClicked(e As EventArgs)
        RemoveController.Execute()
    End Sub

    Private Sub ToolBar_CompletionButtonClicked(e As EventArgs)
        ' The view refreshes only when Complete returns True.
        If AdvancedGridViewHelper.Complete("servis_customer_bulk", Grid) Then
            RaiseEvent RefreshRequest(Me)
        End If
    End Sub

    Private Sub ToolBar_ExportButtonClicked(e As EventArgs)
        AdvancedGridViewHelper.ExportToCsv("servis_customer_bulk", Grid)
    End Sub

    Private Sub ToolBar_MailButtonClicked(e As EventArgs)
        AdvancedGridViewHelper.SendEmail("servis_customer_bulk", Grid)
    End Sub

    Private Sub ToolBar_PrintButtonClicked(e As EventArgs)
        Using DB As New RalvaroContext
            ' A Nothing result ends the click before the template dialog opens. The Using block
            ' still disposes the context.
            Dim Items = AdvancedGridViewHelper.GetSelectedEntities(Of CustomerServisBulk)("servis_customer_bulk", DB, Grid)
            If Items Is Nothing Then Exit Sub
            ' The template specification and the printing controller are given the same context as
            ' the selected items.
            Dim Document = (New frmSelectListSpecification(New ServisCustomerBulkDocumentTemplateSpecification(DB))).GetSelectedEntity(Of DocumentTemplate)()

            If Document IsNot Nothing Then
                Dim PrintingController As New PrintingController(DB)
                PrintingController.Execute(Items, Document)
            End If

            ' SaveChanges runs even when no template was chosen, but the refresh is raised only
            ' after a print.
            DB.SaveChanges()
            If Document IsNot Nothing Then RaiseEvent RefreshRequest(Me)
        End Using
    End Sub

    Private Sub ToolBar_ParcelCreateButtonClicked(e As EventArgs)
        Using DB As New RalvaroContext
            ' The form is created before the selection check and shares the click's context.
            Dim Form As New ParcelCollectionFormController("Vytvoření zásilek k hromadným reklamacím", DB)

            Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of CustomerServisBulk)("servis_customer_bulk", DB, Grid)
            If Sells Is Nothing Then Exit Sub
            ' The new parcels are added to the context before the dialog opens. If the dialog does
            ' not return OK, the context is disposed without saving and the parcels are dropped.
            Dim ParcelCollection = CreateParcels(Sells, DB)

            If Form.Show(Sells, ParcelCollection) = DialogResult.OK Then
                DB.SaveChanges()
                RaiseEvent RefreshRequest(Me)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Creates one parcel per selected item, in the same order. For example, three selected rows
    ''' give three parcels, each added both to the returned list and to DB.Parcel.
    ''' </summary>
    Private Function CreateParcels(Sells As IList(Of CustomerServisBulk), DB As Context) As IList(Of Parcel)
        Dim ParcelCollection As New List(Of Parcel)
        Dim Factory As New ParcelFactory

        For Each Item In Sells
            Dim Parcel = Factory.Create(Item, DB)
            ParcelCollection.Add(Parcel)
            DB.Parcel.Add(Parcel)
        Next

        Return ParcelCollection
    End Function

    Private Sub ToolBar_ParcelAddCodeButtonClicked(e As EventArgs)
        ' Receives only the key and the grid, not a context, and raises no refresh here.
        ParcelHelper.AddBarcode("servis_customer_bulk", Grid)
    End Sub

    Private Sub ToolBar_ParcelDisplayButtonClicked(e As EventArgs)
        Using DB As New RalvaroContext
            Dim Form As New ParcelCollectionFormController("Zásilky k hromadným reklamacím", DB)

            Dim Items = AdvancedGridViewHelper.GetSelectedEntities(Of CustomerServisBulk)("servis_customer_bulk",
                                                                                     DB,
                                                                                     Grid)
            If Items Is Nothing Then Exit Sub
            ' Flattens the parcels of every selected item into one list. For example, two items
            ' holding one and two parcels give three entries.
            Dim Received = Items.SelectMany(Function(x) x.ParcelCollection).ToList

            ' Edits made in the dialog are saved only on OK.
            If Form.Show(Items, Received) = DialogResult.OK Then
                DB.SaveChanges()
                RaiseEvent RefreshRequest(Me)
            End If
        End Using
    End Sub

End Class
End Namespace
