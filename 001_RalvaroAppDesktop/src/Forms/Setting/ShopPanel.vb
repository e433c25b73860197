' Panel that manages shop integrations in a grid; LoadData must run first, storing the context and
' binding the grid to a view over the locally tracked IntegrationShop entities. Adding and editing
' both open a modal ShopForm whose view model copies Title and Domain from the entity, and the
' values are written back only on OK. A new entity joins the local set only after OK. Editing
' calls StoreChanges before the dialog, then CancelChanges on OK or RevertChanges otherwise.
Imports System.Data.Entity
Imports Ralvaro.App.Desktop.Forms.Shop
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.ViewModels.Integration
Imports Ralvaro.App.Desktop.ViewModels.ViewParameter
Imports Ralvaro.Platform.Database
Imports Equin.ApplicationFramework

Namespace Forms.Setting

Friend Class ShopPanel : Inherits UserControl

    Private DB As RalvaroContext
    Private BLV As BindingListView(Of IntegrationShop)
    ''' <summary>
    ''' Entity being added, edited or removed; each handler reassigns it first, and EditOpenCart
    ''' relies on EditButton_Click having set it.
    ''' </summary>
    Private Model As IntegrationShop
    Private ReadOnly ModelMapping As IDictionary(Of Object, Object) = New Dictionary(Of Object, Object)
    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Public Sub LoadData(DB As RalvaroContext)
        Me.DB = DB

        ' Load views.
        ShopBGV.AutoGenerateColumns = False
        ShopBGV.ViewProvider = New RalvaroViewProvider
        ShopBGV.LoadView()

        ' The binding list follows DbSet.Local, so entities added to or removed from the set
        ' appear in or leave the grid without rebinding.
        BLV = New BindingListView(Of IntegrationShop)(DB.IntegrationShop.Local.ToBindingList)
        ShopBGV.DataSource = BLV
    End Sub

    Private WithEvents OpenCartForm As ShopForm

#Region "Events"

    Private Sub AddOpenCartButton_Click() Handles AddOpenCartButton.Click
        ' Create returns an instance the context is not yet tracking; it is added to Local only
        ' after OK, so cancelling leaves nothing behind.
        Me.Model = DB.IntegrationShop.Create
        OpenCartForm = New ShopForm With {.ViewModel = Me.GetViewModel(Me.Model)}
        If OpenCartForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.SaveViewModel(OpenCartForm.ViewModel, Me.Model)
            DB.IntegrationShop.Local.Add(Me.Model)
            BasicGridViewHelper.SelectEntity(ShopBGV, Me.Model)
        End If
    End Sub

    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles ShopBGV.CellMouseDoubleClick, EditButton.Click
        ' Get model.
        Me.Model = BasicGridViewHelper.GetSelectedEntity(Of IntegrationShop)(ShopBGV)
        If Me.Model Is Nothing Then Exit Sub

        ' Called before the dialog opens, so that EditOpenCart can follow with CancelChanges or
        ' RevertChanges depending on the dialog result.
        DB.StoreChanges()

        If TypeOf Me.Model Is IntegrationShop Then
            EditOpenCart()
        End If
    End Sub

    Private Sub RemoveButton_Click() Handles RemoveButton.Click
        Me.Model = BasicGridViewHelper.GetSelectedEntity(Of IntegrationShop)(ShopBGV)
        If Me.Model Is Nothing Then Exit Sub
        ' No confirmation and no usage check; the grid drops the row through its Local-based
        ' binding.
        DB.IntegrationShop.Remove(Me.Model)
    End Sub


#End Region ' Events.


    Private Sub EditOpenCart()
        ' Create view model.
        OpenCartForm = New ShopForm With {.ViewModel = Me.GetViewModel(Me.Model)}
        If OpenCartForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.SaveViewModel(OpenCartForm.ViewModel, Me.Model)
            DB.CancelChanges()
            ' An edit changes properties of an existing entity rather than the list itself, so the
            ' grid is refreshed explicitly before reselecting the entity.
            ShopBGV.RefreshView()
            BasicGridViewHelper.SelectEntity(ShopBGV, Me.Model)
        Else
            DB.RevertChanges()
        End If
    End Sub

#Region "ViewModel"
    Private Function GetQuantityViewModel(Value As Short) As TextBoxParameterViewModel(Of Short)
        Return New TextBoxParameterViewModel(Of Short)With {.Name = "Množství", .Value = Value}
    End Function

    Private Function GetViewModel(Model As IntegrationShop) As ShopViewModel
        Dim ViewModel As New ShopViewModel With {
            .Title = Model.Title,
            .Domain = Model.Domain}
        Me.ModelMapping(Model) = ViewModel
        Return ViewModel
    End Function

    Private Sub SaveViewModel(ViewModel As ShopViewModel, Model As IntegrationShop)
        With ViewModel
            Model.Title = .Title
            Model.Domain = .Domain
        End With
    End Sub

#End Region ' ViewModel.
End Class
End Namespace
