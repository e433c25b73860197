' Dialog for editing a purchase status view model. ViewModel must be assigned before Load.
' LoadView copies the title, stock type, final flag and color into the controls. SaveView writes
' them back only on OK, so Cancel leaves the model unchanged apart from a color already picked.
Namespace Forms.Buy
Friend Class StatusForm

  Public ViewModel As Ralvaro.App.Desktop.ViewModels.Buy.StatusViewModel
  Private SuppressEvents As Boolean

  Private Sub LoadView()
    Me.SuppressEvents = True
    With Me.ViewModel
      Me.TitleTextBox.Text = .Title
      ' The combo item order must match the numeric values of BuyStatusStockType, since the enum
      ' is cast to an index here and back in SaveView.
      Me.StockComboBox.SelectedIndex = CType(.Stock, Integer)
      Me.FinalCheckBox.Checked = .Final
      Me.ColorPanel.BackColor = .Color
    End With
    Me.SuppressEvents = False
  End Sub

  Private Sub SaveView()
    With Me.ViewModel
      .Title = Me.TitleTextBox.Text
      .Stock = CType(Me.StockComboBox.SelectedIndex, Ralvaro.Model.BuyStatusStockType)
      .Final = Me.FinalCheckBox.Checked
      .Color = Me.ColorPanel.BackColor
    End With
  End Sub

  Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
    Me.LoadView()
  End Sub

  ''' <summary>
  ''' Enter and Escape go through the toolbar buttons, so the keyboard takes the same save and
  ''' cancel paths as a click.
  ''' </summary>
  Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    Select Case e.KeyCode
      Case Keys.Enter
        Me.tsbOK.PerformClick()
      Case Keys.Escape
        Me.tsbCancel.PerformClick()
    End Select
  End Sub

  Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
    Me.SaveView()
    Me.DialogResult = Windows.Forms.DialogResult.OK
  End Sub

  Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
  End Sub

  Private Sub ChooseColorButton_Click(sender As Object, e As EventArgs) Handles ChooseColorButton.Click
    Using dlg As New ColorDialog With {
      .AllowFullOpen = False,
      .SolidColorOnly = True}
    If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
      ' The color is written to the model at once, not in SaveView, so it stays even if the dialog
      ' is then cancelled.
      Me.ViewModel.Color = dlg.Color
      Me.ColorPanel.BackColor = dlg.Color
    End If
    End Using
  End Sub

End Class
End Namespace
