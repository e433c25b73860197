' Lists the parcels tied to a source entity of type TSource, with a ParcelToolBar for adding,
' editing and removing them. Adding is abstract and left to each subclass. Editing goes through
' ParcelModifyHandler, whose refresh and select events are wired back to RefreshView and
' SelectEntity. Removal is done inline after a confirmation prompt. The adapter builds rows with
' access to the context, and the edit and remove buttons are enabled only while the model holds
' any parcel.
Imports System.Data.Entity
Imports Ralvaro.Platform.Database
Imports Ralvaro.App.Desktop.Controllers.Collection
Imports Ralvaro.App.Desktop.Controllers.Collection.Entity
Imports Ralvaro.App.Desktop.Forms.Collection
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.Adapters


Namespace Controllers.Form.Collection.Distribution

    Friend MustInherit Class ParcelCollectionFormController(Of TSource)
        Inherits DistributionCollectionFormController(Of TSource, Parcel, ParcelRowViewModel)

        Public Sub New(DB As Context)
            MyBase.New(DB)
            ToolBar = New ParcelToolBar
            ModifyController = New ParcelModifyHandler(DB)
            AddHandler ModifyController.RefreshRequest, AddressOf RefreshView
            AddHandler ModifyController.SelectRequest, AddressOf SelectEntity
            RemoveController = New Controllers.Collection.EntityRemoveHandler(Of Parcel)(DB)
            ParcelRowAdapter = New ParcelRowViewModelAdapter
        End Sub

        Private WithEvents ToolBar As ParcelToolBar

        ''' <summary>
        ''' The Handles clause is declared here, so subclasses only need to override this method.
        ''' The AddRequest wiring on the WithEvents ToolBar reaches whichever override is running.
        ''' </summary>
        Protected MustOverride Sub ToolBar_AddParcelRequest(sender As Object, e As EventArgs) Handles ToolBar.AddRequest

        Private ReadOnly ModifyController As ParcelModifyHandler
        Private ReadOnly RemoveController As Controllers.Collection.EntityRemoveHandler(Of Parcel)
        Private ReadOnly ParcelRowAdapter As ParcelRowViewModelAdapter

        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "order_parcel"
            End Get
        End Property


        Protected Overrides Function GetToolBar() As ToolStrip
            Return ToolBar
        End Function

        Protected Overrides Function GetViewModel(Model As Parcel) As ParcelRowViewModel
            Return Me.ParcelRowAdapter.GetViewModel(Model, DB)
        End Function

        ''' <summary>
        ''' The base refresh runs first, and then the toolbar is adjusted. If GetModel() holds no
        ''' parcel, editing and removing have nothing to act on, so their buttons are disabled.
        ''' </summary>
        Protected Overrides Sub RefreshView()
            MyBase.RefreshView()
            Dim Model = Me.GetModel()
            ToolBar.EditButton.Enabled = Model.Any()
            ToolBar.RemoveButton.Enabled = Model.Any()
        End Sub

        ''' <summary>
        ''' With no selection, GetSelectedEntity yields Nothing and the request is ignored.
        ''' Otherwise the modify handler takes over and, through its events, refreshes the list and
        ''' reselects the parcel.
        ''' </summary>
        Private Sub ToolBar_EditRequest(sender As Object, e As EventArgs) Handles ToolBar.EditRequest
            Dim SelectedModel As Parcel = Me.GetSelectedEntity
            If SelectedModel Is Nothing Then Return
            ModifyController.Modify(SelectedModel)
        End Sub

        ''' <summary>
        ''' Nothing is removed unless the user confirms. Each selected parcel leaves the on-screen
        ''' list. One the context tracks is passed to DB.Parcel.Remove, which drops a parcel still in
        ''' the Added state from the context, so it is not saved; one it never tracked is only dropped.
        ''' </summary>
        Private Sub ToolBar_RemoveRequest(sender As Object, e As EventArgs) Handles ToolBar.RemoveRequest
            Dim Confirmed As Boolean = (MessageBox.Show("Přejete si označené položky odstranit?", "Potvrzení", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            If Not Confirmed Then Return

            For Each Item As Parcel In Me.GetSelectedEntities
                Me.Collection.Remove(Item)
                If DB.Entry(Item).State <> EntityState.Detached Then
                    DB.Parcel.Remove(Item)
                End If
            Next

            ' A single refresh after the loop redraws the list and updates the button states for
            ' the parcels that remain.
            RefreshView()
        End Sub

    End Class


End Namespace
