' Edits an invoice prefix in a dialog bound to a view model. LoadView copies the view model into
' the controls when the form loads, and SaveView copies them back only on OK, so Cancel leaves the
' view model as it was. Enter and Escape act as the OK and Cancel buttons.
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Model
Namespace Forms
Friend Class InvoicePrefixForm
    Implements IForm(Of InvoicePrefixViewModel)

    Public Property ViewModel As InvoicePrefixViewModel Implements IForm(Of InvoicePrefixViewModel).ViewModel

    Private Sub LoadView()
        With Me.ViewModel
            Me.IdTextBox.Text = .Id
            Me.IdTextBox.Enabled = .IdEnabled
            Me.TypeComboBox.DataSource = .TypeList
            ' The list must be bound before SelectedValue is set, or there is no item to select.
            Me.TypeComboBox.SelectedValue = .Type
            ' The checkbox shows the hidden state, which is the inverse of Enabled.
            Me.HiddenCheckBox.Checked = Not .Enabled
        End With
    End Sub

    ''' <summary>
    ''' Saving before loading redisplays any view-model value that depends on the edited fields.
    ''' </summary>
    Private Sub ReloadView()
        Me.SaveView()
        Me.LoadView()
    End Sub

    Private Sub SaveView()
        With Me.ViewModel
            .Id = Me.IdTextBox.Text
            .Type = CType(Me.TypeComboBox.SelectedValue, InvoiceType)
            .Enabled = Not Me.HiddenCheckBox.Checked
        End With
    End Sub

#Region " FORM "

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LoadView()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.tsbOK.PerformClick()
            Case Keys.Escape
                Me.tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOK.Click
        Me.SaveView()
        ' Setting DialogResult closes a modal dialog and reports the result to its caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub TextBox_GotFocus(sender As Object, e As System.EventArgs) Handles IdTextBox.GotFocus
        ' Selecting all lets new typing replace the current Id.
        CType(sender, TextBox).SelectAll()
    End Sub

#End Region
End Class
End Namespace
