' Shows a dialog of sell-action rows grouped by their action, where the user can run the actions
' on selected rows or open a row's sale for editing. GetViewModel loads the rows and builds the
' groups before the items, because each item finds its group through GroupViewModelMapper. The two
' mappers lead list view objects back to model objects for the request handlers. After actions
' run, or after a sale is saved, the whole view model is rebuilt and reloaded. Window location,
' size and state are kept in settings, loaded when the form loads and saved when it closes.
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Platform.Automation
Imports Ralvaro.Platform.Database.Views
Namespace Controllers.Form
Friend Class SellActionFormController
    Implements WinFormToolkit.IFormController(Of DialogResult), IDisposable

    Private ReadOnly DB As Ralvaro.Platform.Database.Context
    Private ReadOnly ActionHandler As SellActionCommandHandler
    Private ReadOnly GroupViewModelMapper As New WinFormToolkit.ViewModelMapper(Of Ralvaro.Platform.Database.SellAction, ListViewGroup)
    Private ReadOnly ItemViewModelMapper As New WinFormToolkit.ViewModelMapper(Of Ralvaro.Platform.Database.Views.SellActionUserInterfaceView, ListViewItem)
    Private ReadOnly SellActionTitleViewModelAdapter As Adapters.SellActionTitleViewModelAdapter = New Adapters.SellActionTitleViewModelAdapter
    ''' <summary>
    ''' Getter and setter pairs let the state manager read and write each of the three settings
    ''' without knowing their names.
    ''' </summary>
    Private ReadOnly FormStateManager As WinFormToolkit.FormStateManager = New WinFormToolkit.FormStateManager(Function() My.Settings.SellActionFormLocation, Sub(Value) My.Settings.SellActionFormLocation = Value, Function() My.Settings.SellActionFormSize, Sub(Value) My.Settings.SellActionFormSize = Value, Function() My.Settings.SellActionFormState, Sub(Value) My.Settings.SellActionFormState = Value)

    Sub New(DB As Ralvaro.Platform.Database.Context)
        Me.DB = DB
        ActionHandler = New SellActionCommandHandler(DB)
    End Sub

    Public Function ShowDialog() As DialogResult Implements WinFormToolkit.IFormController(Of DialogResult).ShowDialog
        ' The form is disposed when ShowDialog returns, and the view model is loaded before the
        ' handlers are attached.
        Using EntryForm As SellActionForm = New SellActionForm
        EntryForm.LoadViewModel(GetViewModel)

        AddHandler EntryForm.FormClosed, AddressOf Form_Closed
        AddHandler EntryForm.Load, AddressOf Form_Loaded

        AddHandler EntryForm.RunRequest, AddressOf Form_RunRequest
        AddHandler EntryForm.ShowSellRequest, AddressOf Form_ShowSellRequest

        Return EntryForm.ShowDialog
        End Using

    End Function

    Private Sub Form_Closed(sender As Object, e As FormClosedEventArgs)
        FormStateManager.SaveFormState(sender)
    End Sub

    Private Sub Form_Loaded(sender As Object, e As EventArgs)
        FormStateManager.LoadFormState(sender)
    End Sub

    Private Function GetViewModel() As ViewModels.SellActionCollectionViewModel
        ' Wait blocks the calling thread until the cache call finishes, before the view is
        ' queried.
        DB.GetCacheGuidAsync("sell_action").Wait()
        Dim Actions As List(Of SellActionUserInterfaceView) = DB.SellActionUserInterfaceView.ToList
        ' Object initializer members run in order, so GroupCollection is filled and mapped before
        ' ItemCollection needs it. Distinct collapses rows that share a SellAction into one group.
        Return New ViewModels.SellActionCollectionViewModel With {.GroupCollection = GetGroupViewModelCollection(Actions.Select(Function(x) x.SellAction).Distinct), .ItemCollection = GetItemViewModelCollection(Actions)}
    End Function

    Private Function GetGroupViewModelCollection(SellActions As IEnumerable(Of Ralvaro.Platform.Database.SellAction)) As IEnumerable(Of ListViewGroup)
        Dim ViewModel As List(Of ListViewGroup) = New List(Of ListViewGroup)
        For Each Action In SellActions
            Dim Group As ListViewGroup = New ListViewGroup(SellActionTitleViewModelAdapter.GetViewModel(Action))
            GroupViewModelMapper.SetViewModel(Action, Group)
            ViewModel.Add(Group)
        Next
        Return ViewModel
    End Function

    Private Function GetItemViewModelCollection(SellActions As IEnumerable(Of Ralvaro.Platform.Database.Views.SellActionUserInterfaceView)) As IEnumerable(Of ListViewItem)
        Dim ViewModel As List(Of ListViewItem) = New List(Of ListViewItem)
        For Each SellAction In SellActions
            Dim Item As ListViewItem = GetItemViewModel(SellAction)
            ItemViewModelMapper.SetViewModel(SellAction, Item)
            ViewModel.Add(Item)
        Next
        Return ViewModel
    End Function

    Private Function GetItemViewModel(SellAction As Ralvaro.Platform.Database.Views.SellActionUserInterfaceView) As ListViewItem

        ' Columns are sell id, item, customer, status, delivery type, payment type, value and
        ' short date. The group is looked up by the row's SellAction, so that group must already
        ' be mapped.
        Return New ListViewItem({SellAction.SellId.ToString, SellAction.Item, SellAction.Customer, SellAction.Status, SellAction.DeliveryType, SellAction.PaymentType, SellAction.Value.ToString, SellAction.DateCreated.ToShortDateString}, GroupViewModelMapper.GetViewModel(SellAction.SellAction))
    End Function

    Private Sub Form_RunRequest(Items As IEnumerable(Of ListViewItem), Sender As SellActionForm, e As EventArgs)
        ' Actions is lazy, so each enumeration in the next line calls GetModel again.
        Dim Actions As IEnumerable(Of SellActionUserInterfaceView) = Items.Select(Function(x) ItemViewModelMapper.GetModel(x))
        ' Builds a map from each distinct action to the sells of its selected rows. Example: rows
        ' (A,s1), (A,s2) and (B,s3) give A to [s1,s2] and B to [s3]. "Is" matches actions by
        ' reference.
        ActionHandler.Execute(Actions.Select(Function(x) x.SellAction).Distinct.ToDictionary(Function(x) x, Function(k) Actions.Where(Function(x) x.SellAction Is k).Select(Function(v) v.Sell).ToList.AsEnumerable))

        ' The view is reloaded so rows changed by the executed actions are shown.
        Sender.LoadViewModel(GetViewModel)
    End Sub

    Private Sub Form_ShowSellRequest(Item As ListViewItem, Sender As SellActionForm, e As EventArgs)
        Dim Model As SellActionUserInterfaceView = ItemViewModelMapper.GetModel(Item)

        Using Controller As SellFormController = New SellFormController(DB)
            ' Only an OK result saves the context and refreshes the list.
            If Controller.ShowDialog(Model.Sell) = DialogResult.OK Then
                DB.SaveChanges()
                Sender.LoadViewModel(GetViewModel)
            End If
        End Using
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose

    End Sub
End Class
End Namespace
