' Dialog for editing one invoice held in an InvoiceViewModel. LoadView copies the model into the
' controls, and SaveView writes back only the address panel. Edits to the date, Ico, Dic and note
' fields are not stored by the form; each raises its own change event when the control validates.
' Each item and payment button follows the same order: SaveView, raise a request event, then
' LoadView, so the handler sees the current address and the form then shows whatever the handler
' changed. OK and Cancel only set DialogResult.
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.Database.Model
Imports Ralvaro.Platform.Entities
Imports Ralvaro.Version.WinForm


Namespace Forms
Friend Class InvoiceForm
    Implements IForm(Of InvoiceViewModel)


    Public Property ViewModel As InvoiceViewModel Implements IForm(Of InvoiceViewModel).ViewModel


    Public Event CreateDateChanged(Sender As InvoiceForm, Value As Date)
    Public Event DicChanged(Sender As InvoiceForm, Value As String)
    Public Event DueDateChanged(Sender As InvoiceForm, Value As Date)
    Public Event IcoChanged(Sender As InvoiceForm, Value As String)
    Public Event NoteChanged(Sender As InvoiceForm, Value As String)
    Public Event TaxDateChanged(Sender As InvoiceForm, Value As Date)
    Public Event AddNewItemRequest(Sender As InvoiceForm, e As EventArgs)
    Public Event AddSellItemRequest(Sender As InvoiceForm, e As EventArgs)
    Public Event EditItemRequest(ViewModel As InvoiceItemRowViewModel, Sender As InvoiceForm, e As EventArgs)
    Public Event RemoveItemRequest(ViewModel As InvoiceItemRowViewModel, Sender As InvoiceForm, e As EventArgs)
    Public Event PaymentRequest(Sender As InvoiceForm, e As EventArgs)


    ''' <summary>
    ''' Public, so the due date can be pushed into the picker from outside the form as well as from
    ''' LoadView.
    ''' </summary>
    Public Sub LoadDueDateViewModel(Value As Date)
        DateDuePicker.Value = Value
    End Sub


    Private Sub LoadView()

        With ViewModel

            Me.Text = .Text

            NumberTextBox.Text = .Number

            DateCreatedPicker.Value = .DateCreated
            DateTaxedPicker.Value = .DateTaxed
            NoteTextBox.Text = .Note
            LoadDueDateViewModel(.DateDue)

            AddressPanel.LoadViewModel(.Address)

            IcoTextBox.Text = .Ico
            DicTextBox.Text = .Dic

            ' Editing and removing items are enabled only while the model has at least one item.
            EditConfigurationButton.Enabled = .Items.Any
            RemoveConfigurationButton.Enabled = .Items.Any
            AddSellItemButton.Enabled = .SellEnabled
            PaymentButton.Visible = .PaymentEnabled

            ' The grid's sort is saved before the data source is replaced and restored afterwards,
            ' so a rebuild after each item action keeps the sort.
            ItemBGV.SaveColumnSort()
            ItemBGV.DataSource = New Equin.ApplicationFramework.BindingListView(Of InvoiceItemRowViewModel)(.Items)
            ItemBGV.LoadColumnSort()
            ' With no SelectedItem set, the grid keeps its default current row after rebinding.
            If .SelectedItem IsNot Nothing Then
                BasicGridViewHelper.SelectEntity(ItemBGV, .SelectedItem)
            End If

        End With

        LoadViewPrice()

    End Sub

    Private Sub LoadViewPrice()

        ' The custom format rounds to whole units and puts a literal space between digit groups,
        ' so 1234.6 shows as "1 235 Kč".
        PriceLabel.Text = ViewModel.Price.ToString("# ##0 Kč")

    End Sub


    Private Sub SaveView()

        ViewModel.Address = AddressPanel.SaveViewModel

    End Sub


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Only columns defined on the grid are shown; properties of the row view model do not add
        ' columns.
        ItemBGV.AutoGenerateColumns = False

        ItemBGV.ViewProvider = New RalvaroViewProvider

        LoadView()
        ' Pairs with ItemBGV.SaveView in FormClosing, which stores the grid state again when the
        ' dialog closes.
        ItemBGV.LoadView()

    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                ' When the note box has focus, Enter stays with the note text instead of
                ' confirming the dialog.
                If NoteTextBox.Focused Then
                    'nop
                Else
                    tsbOK.PerformClick()
                End If
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select

    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ItemBGV.SaveView()

    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click

        ' Moving focus makes the control being edited validate, so its change event is raised
        ' before the dialog returns OK.
        ProcessTabKey(False)

        SaveView()

        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click

        DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub


    Private Sub TextBox_GotFocus(sender As Object, e As EventArgs) Handles NumberTextBox.GotFocus

        ' Late-bound call on the sender, which here is always NumberTextBox.
        sender.SelectAll()

    End Sub


    Private Sub DateCreatedPicker_Validated(sender As Object, e As EventArgs) Handles DateCreatedPicker.Validated

        ' Validated runs when focus leaves the picker, not on every change of value.
        RaiseEvent CreateDateChanged(Me, DateCreatedPicker.Value)

    End Sub

    Private Sub DateTaxedPicker_Validated(sender As Object, e As EventArgs) Handles DateTaxedPicker.Validated

        RaiseEvent TaxDateChanged(Me, DateTaxedPicker.Value)

    End Sub

    Private Sub DateDuePicker_Validated(sender As Object, e As EventArgs) Handles DateDuePicker.Validated

        RaiseEvent DueDateChanged(Me, DateDuePicker.Value)

    End Sub


    Private Sub DicTextBox_Validated(sender As Object, e As EventArgs) Handles DicTextBox.Validated

        RaiseEvent DicChanged(Me, DicTextBox.Text)

    End Sub

    Private Sub IcoTextBox_Validated(sender As Object, e As EventArgs) Handles IcoTextBox.Validated

        RaiseEvent IcoChanged(Me, IcoTextBox.Text)

    End Sub

    Private Sub NoteTextBox_Validated(sender As Object, e As EventArgs) Handles NoteTextBox.Validated

        RaiseEvent NoteChanged(Me, NoteTextBox.Text)

    End Sub

    Private Sub PostageTextBox_TextChanged(sender As Object, e As EventArgs)

        If ViewModel IsNot Nothing Then
            LoadViewPrice()
        End If

    End Sub

    Private Sub AddNewItemButton_Click(sender As Object, e As EventArgs) Handles AddNewItemButton.Click

        ' The address is saved first, because LoadView at the end reloads the panel from the model
        ' and would otherwise drop unsaved address edits.
        SaveView()
        RaiseEvent AddNewItemRequest(Me, e)
        LoadView()

    End Sub

    Private Sub AddSellItemButton_Click(sender As Object, e As EventArgs) Handles AddSellItemButton.Click

        SaveView()
        RaiseEvent AddSellItemRequest(Me, e)
        LoadView()

    End Sub

    Private Sub EditItemButton_Click(sender As Object, e As EventArgs) Handles EditConfigurationButton.Click, ItemBGV.CellMouseDoubleClick

        ' An empty grid leaves no current row.
        If ItemBGV.CurrentRow Is Nothing Then Return

        SaveView()
        ' The grid is bound to a BindingListView, so each row's bound item is a wrapper whose
        ' Object property is the underlying InvoiceItemRowViewModel.
        RaiseEvent EditItemRequest(ItemBGV.CurrentRow.DataBoundItem.Object, Me, e)
        LoadView()

    End Sub

    Private Sub RemoveItemButton_Click(sender As Object, e As EventArgs) Handles RemoveConfigurationButton.Click

        SaveView()
        RaiseEvent RemoveItemRequest(ItemBGV.CurrentRow.DataBoundItem.Object, Me, e)
        LoadView()

    End Sub

    Private Sub PaymentButton_Click(sender As Object, e As EventArgs) Handles PaymentButton.Click

        SaveView()
        ' LoadView afterwards shows any changes the payment handler made to the model, including
        ' the price.
        RaiseEvent PaymentRequest(Me, e)
        LoadView()

    End Sub

End Class
End Namespace
