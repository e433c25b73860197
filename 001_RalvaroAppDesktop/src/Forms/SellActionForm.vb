' Shows a view model's groups and items in a list view and raises events asking subscribers to run
' the selected actions or show one item's sale. LoadViewModel replaces the list content, title and
' run-button visibility, then refreshes the run button. Selection changes refresh it again, so its
' enabled state and label always follow the selected count. Escape and the close button both close
' with DialogResult OK.
Imports Ralvaro.App.Desktop.ViewModels
Namespace Forms
Friend Class SellActionForm
    Implements IForm(Of SellActionCollectionViewModel)

    Public Event RunRequest(Items As IEnumerable(Of ListViewItem), Sender As SellActionForm, e As EventArgs)
    Public Event ShowSellRequest(Item As ListViewItem, Sender As SellActionForm, e As EventArgs)

    Public Property ViewModel As SellActionCollectionViewModel Implements IForm(Of SellActionCollectionViewModel).ViewModel

    ''' <summary>
    ''' Reads only the passed model; the ViewModel property is not assigned here.
    ''' </summary>
    Public Sub LoadViewModel(ViewModel As SellActionCollectionViewModel)

        ActionListView.Groups.Clear()
        ActionListView.Groups.AddRange(ViewModel.GroupCollection.ToArray())
        ActionListView.Items.Clear()
        ActionListView.Items.AddRange(ViewModel.ItemCollection.ToArray())
        RunButton.Visible = ViewModel.RunButtonVisible
        Me.Text = ViewModel.Text

        LoadRunButtonViewModel()

    End Sub

    Private Sub LoadRunButtonViewModel()
        ' Run on load too, because replacing the items clears the selection.
        RunButton.Enabled = ActionListView.SelectedItems.Count > 0
        RunButton.Text = GetRunButtonText(ActionListView.SelectedItems.Count)
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Escape
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Case Keys.F5
                ' PerformClick does nothing while the button is disabled or hidden, so F5 with no
                ' selection has no effect.
                RunButton.PerformClick()
        End Select

    End Sub

    Private Sub RunButton_Click(sender As Object, e As EventArgs) Handles RunButton.Click
        ' OfType is deferred, so handlers see the selection as it is when they enumerate.
        RaiseEvent RunRequest(ActionListView.SelectedItems.OfType(Of ListViewItem)(), Me, e)
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub ActionListView_DoubleClick(sender As Object, e As EventArgs) Handles ActionListView.DoubleClick

        If ActionListView.SelectedItems.Count > 0 Then
            ' With several items selected, only the first is passed.
            RaiseEvent ShowSellRequest(ActionListView.SelectedItems.Item(0), Me, e)
        End If

    End Sub

    Private Sub ActionListView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ActionListView.SelectedIndexChanged

        LoadRunButtonViewModel()

    End Sub

    ''' <summary>
    ''' The noun form depends on the count: 3 gives "Spustit 3 akce", and 7 gives "Spustit 7 akcí".
    ''' </summary>
    Private Function GetRunButtonText(SelectedActionCount As Integer) As String

        If SelectedActionCount = 0 Then
            Return "Spustit akci"
        ElseIf SelectedActionCount = 1 Then
            Return "Spustit 1 akci"
        ElseIf SelectedActionCount <= 4 Then
            Return String.Format("Spustit {0} akce", SelectedActionCount)
        Else
            Return String.Format("Spustit {0} akcí", SelectedActionCount)
        End If

    End Function

End Class
End Namespace
