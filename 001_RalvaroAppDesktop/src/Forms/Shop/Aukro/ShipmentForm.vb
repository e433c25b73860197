Imports Ralvaro.App.Desktop.ViewModels.Shop.Aukro

Namespace Forms.Shop.Aukro
Friend Class ShipmentForm
    Implements IForm(Of ShipmentViewModel)

    ''' <summary>
    '''   Mapping ViewModelu na controly formuláře
    ''' </summary>
    Public Property ViewModel As ShipmentViewModel Implements IForm(Of ShipmentViewModel).ViewModel

    ''' <summary>
    ''' Escape closes the dialog as Cancel only while toolSearch is hidden. Otherwise the key is not
    ''' handled here.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (Not toolSearch.Visible) AndAlso (e.KeyCode = Keys.Escape) Then tsbCancel.PerformClick()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Columns come from the designer. Turning off auto-generation keeps the bound Shipment
        ' items from adding extra columns.
        DataGridView1.AutoGenerateColumns = False

        ' ViewModel must be assigned before the form loads, because Load binds every list from it.
        With Me.ViewModel
            Me.DataGridView1.DataSource = .Shipment
            Me.OrderStatus.DataSource = .OrderStatus
            Me.OrderStatus.DisplayMember = "Value"
            Me.OrderStatus.ValueMember = "Key"
            Me.OrderDelivery.DataSource = .OrderDelivery
            Me.OrderPayment.DataSource = .OrderPayment
            Me.OrderPayment.DisplayMember = "Value"
            Me.OrderPayment.ValueMember = "Key"
        End With
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ' On a modal form, setting DialogResult closes it and returns OK to the caller of
        ' ShowDialog.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' These fields hold the grid's combo box editing control and the cell it edits, from
    ''' EditingControlShowing until the deferred EndEdit.
    ''' </summary>
    Private EditingComboBox As ComboBox
    Private EditingCell As DataGridViewCell

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' The grid reuses its editing control, so the handler is detached here. Otherwise each new
        ' edit would add another subscription.
        If EditingComboBox IsNot Nothing Then RemoveHandler EditingComboBox.SelectedIndexChanged, AddressOf Me.EditingComboBox_SelectedIndexChanged
    End Sub

    Private Sub DataGridView1_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        If TypeOf e.Control Is ComboBox Then
            EditingComboBox = DirectCast(e.Control, ComboBox)
            If EditingComboBox IsNot Nothing Then AddHandler EditingComboBox.SelectedIndexChanged, AddressOf Me.EditingComboBox_SelectedIndexChanged
            EditingCell = DataGridView1.CurrentCell
        End If
    End Sub

    Private Sub EditingComboBox_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' The commit is queued with BeginInvoke, so the combo box finishes its selection change
        ' before the grid ends the edit.
        Me.BeginInvoke(CType(AddressOf EndEdit, MethodInvoker))
    End Sub

    Private Sub EndEdit()
        If EditingComboBox IsNot Nothing Then
            ' Column 3 stores the selected item itself. Other combo columns store the Key of the
            ' selected KeyValuePair(Of Integer, String), so pair (2, "x") writes 2.
            If EditingCell.ColumnIndex = 3 Then
                DataGridView1(EditingCell.ColumnIndex, EditingCell.RowIndex).Value = EditingComboBox.SelectedItem

                ' Committing at once makes the choice take effect without leaving the cell.
                DataGridView1.EndEdit()

            Else
                DataGridView1(EditingCell.ColumnIndex, EditingCell.RowIndex).Value = DirectCast(EditingComboBox.SelectedItem, KeyValuePair(Of Integer, String)).Key

                DataGridView1.EndEdit()

            End If
        End If
    End Sub

End Class
End Namespace
