' Shows category mapping items in a modal dialog and reports selection and removal through events.
' The caller handles those events while the dialog stays open. Keyboard shortcuts reuse the button
' clicks, and only Confirm and Discard set a result that closes the dialog.
Imports WinFormToolkit

Namespace Forms.Integration.Aukro
Public Class IntegrationAukroCategoryMappingForm
    Implements WinFormToolkit.IForm(Of IEnumerable(Of ListViewItem))

    Public Event ItemSelected(Sender As IntegrationAukroCategoryMappingForm, ViewModel As ListViewItem)
    Public Event RemoveClicked(Sender As IntegrationAukroCategoryMappingForm, ViewModel As ListViewItem)

    Public Overloads Function ShowDialog(ViewModel As IEnumerable(Of Windows.Forms.ListViewItem)) As System.Windows.Forms.DialogResult Implements WinFormToolkit.IForm(Of IEnumerable(Of ListViewItem)).ShowDialog

        ' Items are added before the modal loop starts, so the list is filled when it first
        ' appears.
        Me.CategoryListView.Items.AddRange(ViewModel.ToArray)

        Return MyBase.ShowDialog()

    End Function

    Private Sub IntegrationAukroCategoryMappingForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode

            Case Keys.Enter

                ' Ctrl+Enter confirms, while plain Enter only reports the selected item.
                If e.Control Then
                    Me.ConfirmButton.PerformClick()
                ElseIf Me.CategoryListView.SelectedItems.Cast(Of ListViewItem).Any Then

                    ' Single expects exactly one selected item.
                    RaiseEvent ItemSelected(Me, Me.CategoryListView.SelectedItems.Cast(Of ListViewItem).Single)

                End If

            Case Keys.Escape

                Me.DiscardButton.PerformClick()

            Case Keys.Delete

                Me.RemoveButton.PerformClick()

        End Select

    End Sub

    Private Sub ConfirmButton_Click(sender As Object, e As EventArgs) Handles ConfirmButton.Click

        ' Setting DialogResult on a modal form closes it and returns this value from ShowDialog.
        MyBase.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles DiscardButton.Click

        MyBase.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles RemoveButton.Click

        ' Without a selection, Delete and the Remove button do nothing.
        If Me.CategoryListView.SelectedItems.Cast(Of ListViewItem).Any Then

            RaiseEvent RemoveClicked(Me, Me.CategoryListView.SelectedItems.Cast(Of ListViewItem).Single)

        End If

    End Sub


End Class
End Namespace
