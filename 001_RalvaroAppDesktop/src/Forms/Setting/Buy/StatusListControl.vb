' Manages the list of buy statuses on a settings screen, on top of a generic sequence list base
' that supplies the list box, the database context and the delete check. Adding and copying both
' create an entity, edit it through a StatusForm dialog via a view model, and append it to the
' bound list only when the dialog returns OK. Editing changes an entity that is already tracked,
' so the context calls around the dialog either keep or roll back those changes.
Imports Ralvaro.App.Desktop.ViewModels.Buy
Imports Ralvaro.App.Desktop.Forms.Buy
Imports Ralvaro.Platform.Database
Imports System.Data.Entity
Imports WinFormToolkit
Imports Equin.ApplicationFramework
Imports Ralvaro.Model

Namespace Forms.Setting.Buy
  Friend Class StatusListControl
    Inherits SequenceListControl(Of BuyStatus)

    Private ReadOnly ViewModelMapping As New ViewModelMapper(Of BuyStatus, StatusViewModel)

    Protected Overrides ReadOnly Property ViewName As String
      Get
        Return "buy_status"
      End Get
    End Property

    Protected Overrides ReadOnly Property DisplayMember As String
      Get
        Return "Value"
      End Get
    End Property

    Protected Overrides ReadOnly Property EntityUsedMessage As String
      Get
        Return "Stav nelze smazat, existuje nákup s tímto stavem."
      End Get
    End Property

    Public Sub Initialize(BuyPanel As BuyPanel, DB As Ralvaro.Platform.Database.Context)
      ' The view wraps the context's local collection, so the list shows tracked entities,
      ' including added ones that are not yet saved.
      MyBase.Initialize(New BindingListView(Of BuyStatus)(DB.BuyStatus.Local.ToBindingList), DB)
    End Sub

    Protected Overrides Sub AddButton_Click(sender As Object, e As EventArgs)
      Dim Model = DB.BuyStatus.Create
      ' Only a brand-new status gets a sequence number here; the copy below takes its field values
      ' from the selected status.
      Common.SetSequenceNumber("buy_status", Model, DB)
      Add(Model, ListBox)
    End Sub

    Protected Overrides Sub CopyButton_Click(sender As Object, e As EventArgs)
      Dim Model = Helpers.ListBoxHelper.GetSelectedEntity(Of BuyStatus)(ListBox)
      If Model Is Nothing Then Exit Sub

      Dim NewModel = DB.BuyStatus.Create
      NewModel.Value = Model.Value
      NewModel.Stock = Model.Stock
      NewModel.Final = Model.Final
      NewModel.Color = Model.Color

      Add(NewModel, ListBox)
    End Sub

    Protected Overrides Sub EditButton_Click(sender As Object, e As EventArgs)
      Dim Model = Helpers.ListBoxHelper.GetSelectedEntity(Of BuyStatus)(ListBox)
      If Model Is Nothing Then Exit Sub

      ' StoreChanges runs before the dialog so that the cancel branch can call RevertChanges on
      ' this edit.
      DB.StoreChanges()
      Using StatusForm As New StatusForm With {.ViewModel = GetViewModel(Model)}
      If StatusForm.ShowDialog = DialogResult.OK Then
        SaveViewModel(StatusForm.ViewModel, Model)
        DB.CancelChanges()
        ' The refresh redraws the list so an edited Value appears in the list box.
        CType(ListBox.DataSource, BindingListView(Of BuyStatus)).Refresh()
        Helpers.ListBoxHelper.SelectEntity(Model, ListBox)
      Else
        DB.RevertChanges()
      End If
      End Using
    End Sub

    Public Overrides Function IsEntityUsed(Status As BuyStatus) As Boolean
      ' A status is in use when any buy row has its id; the query runs against the database.
      Return DB.Buy.Any(Function(x) x.IdStatus = Status.Id)
    End Function

    Private Function GetViewModel(Model As BuyStatus) As StatusViewModel
      ' The mapper is cleared first so it holds only the entity currently being edited.
      ViewModelMapping.Clear()
      Dim ViewModel = New StatusViewModel With {
              .Title = Model.Value,
              .Stock = Model.Stock,
              .Final = Model.Final,
              .Color = Color.FromArgb(Model.Color)
              }
      ViewModelMapping.SetViewModel(Model, ViewModel)
      Return ViewModel
    End Function

    Private Sub Add(Model As BuyStatus, ListBox As ListBox)
      Using StatusForm As New StatusForm With {.ViewModel = GetViewModel(Model)}
      If StatusForm.ShowDialog = DialogResult.OK Then
        SaveViewModel(StatusForm.ViewModel, Model)
        ' Adding to the local binding list is what puts the new entity into the context; if the
        ' dialog is cancelled, the created entity is never added.
        CType(ListBox.DataSource, BindingListView(Of BuyStatus)).DataSource.Add(Model)
        Helpers.ListBoxHelper.SelectEntity(Model, ListBox)
      End If
      End Using
    End Sub

    Private Sub SaveViewModel(ViewModel As StatusViewModel, Model As BuyStatus)
      With ViewModel
        Model.Value = .Title
        Model.Stock = .Stock
        Model.Final = .Final
        ' This converts back to the ARGB integer, so opaque white is saved as -1.
        Model.Color = .Color.ToArgb
      End With
    End Sub
  End Class
End Namespace
