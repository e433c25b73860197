' Shows a product's title and an editable quantity in a dialog, filled from ProductViewModel on
' load. Each validated quantity is raised through QuantityChanged rather than written back to the
' view model, and the dialog closes by setting OK or Cancel.
Imports Ralvaro.App.Desktop.ViewModels.Assembly

Namespace Forms
Friend Class AssemblyProductForm
    Implements IForm(Of ProductViewModel)

#Region "events"
    Public Event QuantityChanged(Sender As AssemblyProductForm, Value As Decimal)
#End Region

#Region "properties"
    Public Property ViewModel As ProductViewModel Implements IForm(Of ProductViewModel).ViewModel
#End Region

#Region "methods"
    Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape and Enter reuse the toolbar buttons' click handlers, so keyboard and mouse close
        ' the dialog the same way.
        Select Case e.KeyCode
            Case Keys.Escape
                tsbCancel.PerformClick()
            Case Keys.Enter
                tsbOK.PerformClick()
        End Select
    End Sub
#End Region

#Region "events handlers"
    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        With ViewModel
            TitleTextBox.Text = .Title
            If Not .DecimalEnabled Then
                ' Zero decimals keeps the quantity whole when the view model disallows fractions.
                QuantityTextBox.Decimals = 0
            End If
            QuantityTextBox.Value = .Quantity
        End With
    End Sub
    Private Sub tsbOK_Click(sender As System.Object, e As System.EventArgs) Handles tsbOK.Click
        ' Moving focus backwards leaves the quantity box, so a value still being typed is
        ' validated and raised through QuantityChanged before the dialog closes.
        Me.ProcessTabKey(False)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub tsbCancel_Click(sender As System.Object, e As System.EventArgs) Handles tsbCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub QuantityTextBox_Validated(sender As System.Object, e As System.EventArgs) Handles QuantityTextBox.Validated
        RaiseEvent QuantityChanged(Me, QuantityTextBox.Value)
    End Sub
#End Region

End Class
End Namespace
