Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.ViewModels.Parcel
Imports Ralvaro.Model

Namespace Forms
''' <summary>
''' Parcel card: address and contact, carrier and type with the Czech Post options, payment and
''' the units, either the one unit inline or the list edited through the unit dialog. The
''' controller re-assigns ViewModel whenever it rebuilds the view, and the form shows it again.
''' </summary>
Friend Class ParcelForm
    Implements IParcelForm

    ''' <summary>
    ''' Raised only when the user picks another carrier, never while Loading is set. The argument is
    ''' the combo's selected item, so it is Nothing when the list has no selection.
    ''' </summary>
    Public Event ParcelCarrierChanged(ByVal Sender As ParcelForm, ByVal ViewModel As ComboBoxItemViewModel)
    Public Event ParcelTypeChanged(ByVal Sender As ParcelForm, ByVal ViewModel As ComboBoxItemViewModel)
    Public Event FragileChanged(ByVal Sender As ParcelForm, ByVal Value As Boolean)
    Public Event VoluminousChanged(ByVal Sender As ParcelForm, ByVal Value As Boolean)
    ''' <summary>
    ''' The unit requests are raised after SaveView, so the controller sees the fields as typed. Add
    ''' and edit then re-apply the selection from ViewModel.SelectedUnit; remove does not.
    ''' </summary>
    Public Event AddUnitRequest(ByVal Sender As ParcelForm)
    Public Event EditUnitRequest(ByVal Sender As ParcelForm, ByVal ViewModel As UnitRowViewModel)
    Public Event RemoveUnitRequest(ByVal Sender As ParcelForm, ByVal ViewModel As UnitRowViewModel)
    Public Event ComposeRequest(ByVal Sender As ParcelForm)
    ''' <summary>
    ''' Carries the Id of the DocumentTemplate stored in the Tag of the print menu item that was
    ''' clicked.
    ''' </summary>
    Public Event PrintRequest(ByVal Sender As ParcelForm, ByVal IdTemplate As Integer)
    Public Event SourceRequest(ByVal Sender As ParcelForm)
    ''' <summary>
    ''' The only event without a sender; Nothing stands for the empty item.
    ''' </summary>
    Public Event CzechPostSizeChanged(ByVal Value As String) Implements IParcelForm.CzechPostSizeChanged

    ''' <summary>
    ''' All ParcelStatusType values in the order Enum.GetValues returns them. Me_Load fills the
    ''' status combo from this array, so a combo index and an array index name the same status.
    ''' LoadView relies on this when it maps with Array.IndexOf, and SaveView when it maps back with
    ''' Statuses(index).
    ''' </summary>
    Private Shared ReadOnly Statuses As ParcelStatusType() = DirectCast([Enum].GetValues(GetType(ParcelStatusType)), ParcelStatusType())

    ''' <summary>
    ''' Set while the controls are filled, so that their change events raise nothing.
    ''' </summary>
    Private Loading As Boolean
    Private m_ViewModel As ParcelViewModel

    ''' <summary>
    ''' Read only in Me_Load to build the print menu, so it has to be set before the form is shown.
    ''' </summary>
    Public Property DB As Ralvaro.Platform.Database.Context

    ''' <summary>
    ''' Can be set before the form is shown. Without a window handle the setter only stores the view
    ''' model and Me_Load fills the controls; once the handle exists, each assignment refills them
    ''' at once through LoadView.
    ''' </summary>
    Public Property ViewModel As ParcelViewModel Implements IForm(Of ParcelViewModel).ViewModel
        Get
            Return m_ViewModel
        End Get
        Set(ByVal value As ParcelViewModel)
            m_ViewModel = value
            If IsHandleCreated Then LoadView()
        End Set
    End Property

    Public WriteOnly Property CzechPostSize As String Implements IParcelForm.CzechPostSize
        Set(ByVal value As String)
            ' Loading keeps the selection change from being echoed back through
            ' CzechPostSizeChanged; Nothing selects the empty item.
            Loading = True
            CzechPostSizeComboBox.SelectedItem = If(value, String.Empty)
            Loading = False
        End Set
    End Property

    Public WriteOnly Property CzechPostSizeEnabled As Boolean Implements IParcelForm.CzechPostSizeEnabled
        Set(ByVal value As Boolean)
            CzechPostSizeComboBox.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing empties the type list.
    ''' </summary>
    Public Sub LoadTypeViewModel(ByVal ViewModel As ComboBoxViewModel)
        ' Refills only the type list, without the rest of LoadView. Loading keeps
        ' ParcelTypeChanged quiet while the items are cleared and added.
        Loading = True
        LoadComboBox(TypeComboBox, ViewModel)
        Loading = False
    End Sub

    Public Sub LoadCustomViewModel(ByVal ViewModel As CustomViewModel)
        ' Clears Loading when done, so it must not run inside another Loading block. LoadView
        ' calls it before setting its own flag for this reason.
        Loading = True
        FragileCheckBox.Checked = ViewModel.Fragile
        FragileCheckBox.Enabled = ViewModel.FragileEnabled
        VoluminousCheckBox.Checked = ViewModel.Voluminous
        VoluminousCheckBox.Enabled = ViewModel.VoluminousEnabled
        Loading = False
    End Sub

    Private Shared Sub LoadComboBox(ByVal ComboBox As ComboBox, ByVal ViewModel As ComboBoxViewModel)
        ' Clearing and adding items can change the selection and fire SelectedIndexChanged, so
        ' callers set Loading first. SelectedItem takes effect only if it is one of the added
        ' items; otherwise nothing is selected.
        ComboBox.Items.Clear()
        If ViewModel Is Nothing Then Return
        ComboBox.Items.AddRange(ViewModel.ItemCollection.ToArray())
        ComboBox.SelectedItem = ViewModel.SelectedItem
    End Sub

    ''' <summary>
    ''' Copies the whole view model into the controls in one Loading block, so no change event
    ''' reaches the controller while the form is rebuilt. The carrier list is loaded before the type
    ''' list.
    ''' </summary>
    Private Sub LoadView()
        With ViewModel
            LoadCustomViewModel(.Custom)
            Loading = True
            AddressPanel.LoadViewModel(.Address)
            EmailTextBox.Text = .Email
            PhoneTextBox.Text = .Phone
            CashTextBox.Value = .Cash
            PriceTextBox.Value = .Price
            PostageTextBox.Value = .Postage
            AccountTextBox.Text = .Account
            BankTextBox.Text = .Bank
            VariabTextBox.Text = .Variab
            ' A status missing from Statuses gives index -1, which leaves the combo with no
            ' selection.
            StatusComboBox.SelectedIndex = Array.IndexOf(Statuses, .Status)
            LoadComboBox(CarrierComboBox, .Carrier)
            LoadComboBox(TypeComboBox, .Type)
            ComposeCheckBox.Visible = .ComposeVisible
            ComposeCheckBox.Checked = .ComposeChecked
            ' One unit is edited inline; in compose mode the units are listed instead.
            UnitPanel.Visible = .Unit IsNot Nothing
            If .Unit IsNot Nothing Then UnitPanel.LoadView(.Unit)
            ' The grid and its three buttons are shown exactly when the inline unit panel is
            ' hidden.
            For Each Control As Control In {UnitGridView, AddUnitButton, EditUnitButton, RemoveUnitButton}
                Control.Visible = .Unit Is Nothing
            Next
            UnitGridView.DataSource = .Units
            ' A parcel sent to the Czech Post keeps its carrier, type and units.
            CarrierGroupBox.Enabled = .ControlsEnabled
            UnitGroupBox.Enabled = .ControlsEnabled
            tsbSource.Enabled = .SourceEnabled
            Loading = False
        End With
        ' Runs after the grid is bound and outside the Loading block, since ShowSelectedUnit sets
        ' and clears the flag itself.
        ShowSelectedUnit()
    End Sub

    ''' <summary>
    ''' Writes the typed fields back into the same view model object. Carrier, type, the fragile and
    ''' voluminous flags, the Czech Post size and the unit list are not read here; they reach the
    ''' controller through their own events.
    ''' </summary>
    Private Sub SaveView()
        With ViewModel
            .Address = AddressPanel.SaveViewModel()
            .Email = EmailTextBox.Text
            .Phone = PhoneTextBox.Text
            .Cash = CashTextBox.Value
            .Price = PriceTextBox.Value
            .Postage = PostageTextBox.Value
            .Account = AccountTextBox.Text
            .Bank = BankTextBox.Text
            .Variab = VariabTextBox.Text
            .Status = Statuses(StatusComboBox.SelectedIndex)
            .ComposeChecked = ComposeCheckBox.Checked
            ' Runs only in inline mode; the panel returns the unit that replaces .Unit.
            If .Unit IsNot Nothing Then .Unit = UnitPanel.SaveView()
        End With
    End Sub

    ''' <summary>
    ''' The controller names the unit to select after it has re-assigned the view model.
    ''' </summary>
    Private Sub ShowSelectedUnit()
        Loading = True
        ' Matches rows by reference to ViewModel.SelectedUnit, so every row is deselected when it
        ' is Nothing or not in the list. Loading stops SelectionChanged from writing a half-done
        ' selection back to the view model.
        For Each Row As DataGridViewRow In UnitGridView.Rows
            Row.Selected = Row.DataBoundItem Is ViewModel.SelectedUnit
        Next
        Loading = False
    End Sub

    Private Function GetSelectedUnit() As UnitRowViewModel
        ' Returns Nothing when no row is selected; with several rows selected, only the first of
        ' SelectedRows is used.
        Return UnitGridView.SelectedRows.Cast(Of DataGridViewRow).Select(Function(x) DirectCast(x.DataBoundItem, UnitRowViewModel)).FirstOrDefault()
    End Function

#Region "Event Handlers"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The status items are added once here, before LoadView, because LoadView selects the
        ' status by index.
        StatusComboBox.Items.AddRange(Statuses.Select(Function(x) Ralvaro.Platform.ParcelHelper.GetStatusTitle(x)).ToArray())
        Common.FillPrintForms("parcel", tsbPrint, DB, AddressOf PrintItem_Click)
        LoadView()
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then tsbCancel.PerformClick()
    End Sub

    Private Sub tsbOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbOK.Click
        ' Moving focus off the weight box makes it validate, so the weight typed last reaches the
        ' unit before the view is saved.
        ProcessTabKey(False)
        SaveView()
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub PrintItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Same focus move and save as OK, so the printed parcel matches what the form shows.
        ProcessTabKey(False)
        SaveView()
        RaiseEvent PrintRequest(Me, DirectCast(DirectCast(sender, ToolStripItem).Tag, Ralvaro.Platform.Database.DocumentTemplate).Id)
    End Sub

    Private Sub tsbSource_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSource.Click
        RaiseEvent SourceRequest(Me)
    End Sub

    Private Sub CarrierComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CarrierComboBox.SelectedIndexChanged
        If Not Loading Then RaiseEvent ParcelCarrierChanged(Me, DirectCast(CarrierComboBox.SelectedItem, ComboBoxItemViewModel))
    End Sub

    Private Sub TypeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TypeComboBox.SelectedIndexChanged
        If Not Loading Then RaiseEvent ParcelTypeChanged(Me, DirectCast(TypeComboBox.SelectedItem, ComboBoxItemViewModel))
    End Sub

    Private Sub CzechPostSizeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CzechPostSizeComboBox.SelectedIndexChanged
        ' The empty item means no size of the parcel's own: the default size of the settings.
        If Not Loading Then RaiseEvent CzechPostSizeChanged(If(CzechPostSizeComboBox.Text = String.Empty, Nothing, CzechPostSizeComboBox.Text))
    End Sub

    Private Sub FragileCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FragileCheckBox.CheckedChanged
        If Not Loading Then RaiseEvent FragileChanged(Me, FragileCheckBox.Checked)
    End Sub

    Private Sub VoluminousCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VoluminousCheckBox.CheckedChanged
        If Not Loading Then RaiseEvent VoluminousChanged(Me, VoluminousCheckBox.Checked)
    End Sub

    Private Sub ComposeCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComposeCheckBox.CheckedChanged
        ' A check change made by LoadView is ignored. A user change saves the view first, so the
        ' typed values are not lost when the controller answers ComposeRequest.
        If Loading Then Return
        SaveView()
        RaiseEvent ComposeRequest(Me)
    End Sub

    Private Sub UnitGridView_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles UnitGridView.SelectionChanged
        ' Keeps ViewModel.SelectedUnit in step with the user's selection; during Loading the view
        ' model stays the source.
        If Not Loading Then ViewModel.SelectedUnit = GetSelectedUnit()
    End Sub

    Private Sub AddUnitButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddUnitButton.Click
        SaveView()
        RaiseEvent AddUnitRequest(Me)
        ShowSelectedUnit()
    End Sub

    Private Sub EditUnitButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EditUnitButton.Click, UnitGridView.CellDoubleClick
        ' Also handles double-clicks on the grid; a double-click on the column header has RowIndex
        ' -1 and is ignored.
        If TypeOf e Is DataGridViewCellEventArgs AndAlso CType(e, DataGridViewCellEventArgs).RowIndex < 0 Then Return
        Dim Unit = GetSelectedUnit()
        If Unit Is Nothing Then Return
        SaveView()
        RaiseEvent EditUnitRequest(Me, Unit)
        ShowSelectedUnit()
    End Sub

    Private Sub RemoveUnitButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RemoveUnitButton.Click
        Dim Unit = GetSelectedUnit()
        If Unit Is Nothing Then Return
        SaveView()
        RaiseEvent RemoveUnitRequest(Me, Unit)
    End Sub
#End Region

End Class
End Namespace
