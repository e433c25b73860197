Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.ViewModels

Namespace Forms
''' <summary>
''' A purchase: its own fields are bound to the entity in DataSource, its items come from the view
''' model and are added, edited, removed and imported by the owner through the events; the owner
''' replaces ViewModel, and the grid is reloaded after each event.
''' </summary>
Partial Friend Class BuyForm
    Implements IForm(Of BuyViewModel)

    Public Event ItemAddRequest(Sender As BuyForm)
    Public Event ItemAddProductRequest(Sender As BuyForm)
    Public Event ItemEditRequest(Sender As BuyForm, ViewModel As ViewModels.Buy.ItemRowViewModel)
    Public Event ItemRemoveRequest(Sender As BuyForm, ViewModel As ViewModels.Buy.ItemRowViewModel)
    Public Event ItemImportRequest(Sender As BuyForm)

    Public Property ViewModel As BuyViewModel Implements IForm(Of BuyViewModel).ViewModel

    Private Sub LoadView()
        With ViewModel
            ItemBGV.SaveColumnSort()
            ItemBGV.DataSource = New Equin.ApplicationFramework.BindingListView(Of ViewModels.Buy.ItemRowViewModel)(.ItemCollection)
            ItemBGV.LoadColumnSort()
            If .SelectedItem IsNot Nothing Then
                BasicGridViewHelper.SelectEntity(ItemBGV, .SelectedItem)
            End If

            ItemEditButton.Enabled = .ItemCollection.Any
            ItemRemoveButton.Enabled = .ItemCollection.Any
        End With
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = If(NewEntry, "Nový nákup", "Nákup")

        ' The status goes to the purchase's Status, which a new purchase has set and which wins over
        ' IdStatus when it is saved; the handler comes after the purchase's status is shown.
        StatusComboBox.DataSource = Database.BuyStatus.OrderBy(Function(x) x.Sequence).ToList()
        StatusComboBox.SelectedItem = DirectCast(DataSource, Ralvaro.Platform.Database.Buy).Status
        AddHandler StatusComboBox.SelectedIndexChanged, Sub() DirectCast(DataSource, Ralvaro.Platform.Database.Buy).Status = StatusComboBox.SelectedItem

        ItemBGV.AutoGenerateColumns = False
        ItemBGV.ViewProvider = New RalvaroViewProvider
        ItemBGV.LoadView()
        LoadView()
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ItemBGV.SaveView()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter in the note starts a new line.
                If Not NoteTextBox.Focused Then tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' Moving the focus writes the field being edited into the purchase.
        ProcessTabKey(False)
        BindingSource.EndEdit()
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub ItemAddButton_Click(sender As Object, e As EventArgs) Handles ItemAddButton.Click
        RaiseEvent ItemAddRequest(Me)
        LoadView()
    End Sub

    Private Sub ItemAddProductButton_Click(sender As Object, e As EventArgs) Handles ItemAddProductButton.Click
        RaiseEvent ItemAddProductRequest(Me)
        LoadView()
    End Sub

    Private Sub ItemEditButton_Click(sender As Object, e As EventArgs) Handles ItemEditButton.Click, ItemBGV.CellDoubleClick
        If ItemBGV.CurrentRow IsNot Nothing Then
            RaiseEvent ItemEditRequest(Me, ItemBGV.CurrentRow.DataBoundItem.Object)
            LoadView()
        End If
    End Sub

    Private Sub ItemRemoveButton_Click(sender As Object, e As EventArgs) Handles ItemRemoveButton.Click
        If ItemBGV.CurrentRow IsNot Nothing Then
            RaiseEvent ItemRemoveRequest(Me, ItemBGV.CurrentRow.DataBoundItem.Object)
            LoadView()
        End If
    End Sub

    Private Sub ItemImportButton_Click(sender As Object, e As EventArgs) Handles ItemImportButton.Click
        RaiseEvent ItemImportRequest(Me)
        LoadView()
    End Sub

End Class
End Namespace
