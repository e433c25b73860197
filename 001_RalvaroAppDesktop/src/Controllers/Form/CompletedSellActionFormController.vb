Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Platform.Database
Imports WinFormToolkit

Namespace Controllers.Form
    ''' <summary>
    ''' Read-only dialog listing completed actions. Each action becomes one group, and each sell
    ''' under it becomes one row in that group.
    ''' </summary>
    Friend Class CompletedSellActionFormController
        Implements IFormController(Of DialogResult, IDictionary(Of SellAction, IEnumerable(Of Ralvaro.Platform.Database.Sell))), IDisposable
        Private ReadOnly DB As Context
        Private ReadOnly ActionHandler As Platform.Automation.SellActionCommandHandler
        ''' <summary>
        ''' Links each action to the ListViewGroup built for it, so that rows created later can look
        ''' up the group for their action.
        ''' </summary>
        Private ReadOnly GroupViewModelMapper As New ViewModelMapper(Of SellAction, ListViewGroup)
        Private ReadOnly ItemViewModelMapper As New ViewModelMapper(Of SellActionCache, ListViewItem)
        Private ReadOnly SellActionTitleViewModelAdapter As New Adapters.SellActionTitleViewModelAdapter
        Public Sub New(ByVal DB As Context)
            Me.DB = DB
            ActionHandler = New Platform.Automation.SellActionCommandHandler(DB)
        End Sub
        ''' <summary>
        ''' Builds the whole view model before the form opens and returns the result of the modal
        ''' dialog. The Using block disposes the form once the dialog closes.
        ''' </summary>
        Public Function ShowDialog(Model As System.Collections.Generic.IDictionary(Of SellAction, System.Collections.Generic.IEnumerable(Of Ralvaro.Platform.Database.Sell))) As System.Windows.Forms.DialogResult Implements IFormController(Of DialogResult, IDictionary(Of SellAction, IEnumerable(Of Ralvaro.Platform.Database.Sell))).ShowDialog
            Using Form = New SellActionForm
                Form.LoadViewModel(GetViewModel(Model))
                Return Form.ShowDialog()
            End Using
        End Function
        Private Function GetViewModel(Model As System.Collections.Generic.IDictionary(Of SellAction, System.Collections.Generic.IEnumerable(Of Ralvaro.Platform.Database.Sell))) As ViewModels.SellActionCollectionViewModel
            ' The initializer fills GroupCollection before ItemCollection, so every group is
            ' registered in GroupViewModelMapper before any row asks for it. Distinct compares
            ' keys with SellAction's default equality. RunButtonVisible is set to False so the
            ' dialog only lists the actions and does not run them.
            Return New SellActionCollectionViewModel With {
                .GroupCollection = GetGroupViewModelCollection(Model.Keys.Distinct),
                .ItemCollection = GetItemViewModelCollection(Model),
                .RunButtonVisible = False,
                .Text = "Dokončené akce objednávek"
            }
        End Function
        ''' <summary>
        ''' Builds one group per action passed in, titled by the adapter. Groups keep the order in
        ''' which the keys are enumerated.
        ''' </summary>
        Private Function GetGroupViewModelCollection(SellActions As IEnumerable(Of SellAction)) As IEnumerable(Of ListViewGroup)
            Dim ViewModel As New List(Of ListViewGroup)
            For Each Action In SellActions
                Dim GroupViewModel As New System.Windows.Forms.ListViewGroup(SellActionTitleViewModelAdapter.GetViewModel(Action))
                ' Registers the group for this action. GetItemViewModel later asks
                ' GroupViewModelMapper for the group of the same action.
                GroupViewModelMapper.SetViewModel(Action, GroupViewModel)
                ViewModel.Add(GroupViewModel)
            Next
            Return ViewModel
        End Function
        ''' <summary>
        ''' For example, if action A has sells 1 and 2 and action B has sell 2, the result has three
        ''' rows: 1 and 2 in A's group and 2 in B's group.
        ''' </summary>
        Private Function GetItemViewModelCollection(Model As Collections.Generic.IDictionary(Of SellAction, IEnumerable(Of Ralvaro.Platform.Database.Sell))) As Collections.Generic.IEnumerable(Of Windows.Forms.ListViewItem)
            Dim ViewModel As New List(Of ListViewItem)
            ' A sell listed under several actions appears once per action, each time in that
            ' action's group.
            For Each Pair In Model
                For Each Sell As Ralvaro.Platform.Database.Sell In Pair.Value
                    ViewModel.Add(GetItemViewModel(Pair.Key, Sell))
                Next
            Next
            Return ViewModel
        End Function
        ''' <summary>
        ''' Passing the group looked up for the action to the ListViewItem constructor puts the row
        ''' into that action's group.
        ''' </summary>
        Private Function GetItemViewModel(Action As SellAction, Sell As Ralvaro.Platform.Database.Sell) As ListViewItem
            ' Column order is Id, first item title, invoice name, status, delivery, payment, price
            ' and creation date. The price and the short "d" date format follow the current
            ' culture.
            Return New ListViewItem(New String() {
                                    Sell.Id.ToString,
                                    Sell.FirstItemTitle,
                                    Sell.FullInvName,
                                    Sell.Status.Value,
                                    Global.Ralvaro.Platform.SellHelper.GetDeliveryTitle(Sell.DeliveryType),
                                    Sell.PaymentType.Value,
                                    Sell.Price.ToString,
                                    Sell.DateCreated.ToString("d")
                                  }, GroupViewModelMapper.GetViewModel(Action))
        End Function
        ''' <summary>
        ''' Nothing is released here. The form is already disposed inside ShowDialog.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
