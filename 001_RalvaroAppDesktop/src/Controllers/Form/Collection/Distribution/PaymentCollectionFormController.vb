' Lists the payments tied to a source entity of type TSource and lets the user edit or remove them
' from a PaymentToolBar, leaving the add action to subclasses. The constructor wires the modify
' handler's refresh and select events to RefreshView and SelectEntity, so an edit redraws the list
' and reselects the payment. The adapter, which is given the context, builds the rows. The edit
' and remove buttons track whether the model holds any payment.
Imports System.Data.Entity
Imports Ralvaro.Platform.Database
Imports Ralvaro.App.Desktop.Controllers.Collection
Imports Ralvaro.App.Desktop.Forms.Collection
Imports Ralvaro.App.Desktop.Adapters
Imports Ralvaro.App.Desktop.ViewModels

Namespace Controllers.Form.Collection.Distribution

    Friend MustInherit Class PaymentCollectionFormController(Of TSource)
        Inherits DistributionCollectionFormController(Of TSource, Payment, PaymentRowViewModel)

        Public Sub New(DB As Context)
            MyBase.New(DB)
            ToolBar = New PaymentToolBar
            ModifyController = New PaymentModifyHandler(DB)
            AddHandler ModifyController.RefreshRequest, AddressOf RefreshView
            AddHandler ModifyController.SelectRequest, AddressOf SelectEntity
            RemoveController = New Controllers.Collection.EntityRemoveHandler(Of Payment)(DB)
            PaymentRowAdapter = New PaymentRowViewModelAdapter
        End Sub

        ''' <summary>
        ''' Being Protected, the toolbar is visible to subclasses. WithEvents lets the Handles
        ''' clauses below bind to its events once the constructor assigns it.
        ''' </summary>
        Protected WithEvents ToolBar As PaymentToolBar


        Private ReadOnly ModifyController As PaymentModifyHandler
        Private ReadOnly RemoveController As Controllers.Collection.EntityRemoveHandler(Of Payment)
        Private ReadOnly PaymentRowAdapter As PaymentRowViewModelAdapter

        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "order_payment"
            End Get
        End Property


        Protected Overrides Function GetToolBar() As ToolStrip
            Return ToolBar
        End Function

        Protected Overrides Function GetViewModel(Model As Payment) As PaymentRowViewModel
            Return Me.PaymentRowAdapter.GetViewModel(Model, DB)
        End Function

        ''' <summary>
        ''' After the base refresh, an empty model disables edit and remove, since neither has a
        ''' payment to act on.
        ''' </summary>
        Protected Overrides Sub RefreshView()
            MyBase.RefreshView()
            Dim Model = Me.GetModel()
            ToolBar.EditButton.Enabled = Model.Any()
            ToolBar.RemoveButton.Enabled = Model.Any()
        End Sub

        ''' <summary>
        ''' With no selection, the request ends silently. Otherwise the modify handler edits the
        ''' payment and raises its own refresh and select events.
        ''' </summary>
        Private Sub ToolBar_EditRequest(sender As Object, e As EventArgs) Handles ToolBar.EditRequest
            Dim SelectedModel As Payment = Me.GetSelectedEntity
            If SelectedModel Is Nothing Then Return
            ModifyController.Modify(SelectedModel)
        End Sub

        ''' <summary>
        ''' Nothing is removed unless the user confirms. Each selected payment is taken off the
        ''' on-screen list. One the context tracks is passed to DB.Payment.Remove, which drops a
        ''' payment still in the Added state from the context, so it is not saved; one it never
        ''' tracked is only dropped.
        ''' </summary>
        Private Sub ToolBar_RemoveRequest(sender As Object, e As EventArgs) Handles ToolBar.RemoveRequest
            Dim Confirmed As Boolean = (MessageBox.Show("Přejete si označené položky odstranit?", "Potvrzení", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            If Not Confirmed Then Return

            For Each item As Payment In Me.GetSelectedEntities
                Me.Collection.Remove(item)
                If DB.Entry(item).State <> EntityState.Detached Then
                    DB.Payment.Remove(item)
                End If
            Next

            ' The list is redrawn once after all removals. This also disables edit and remove if
            ' no payment is left.
            RefreshView()
        End Sub

    End Class


End Namespace
