Imports Ralvaro.Model

Namespace Forms.Product
''' <summary>
''' Packaging of a product: title, size and weight. Works on the view model it is given; the
''' caller copies it to the entity after OK.
''' </summary>
Friend Class ParcelForm : Implements IForm(Of ViewModels.Product.ParcelViewModel)

    Public Property ViewModel As ViewModels.Product.ParcelViewModel Implements IForm(Of ViewModels.Product.ParcelViewModel).ViewModel

    Private Sub tsbOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbOK.Click
        ' Moves focus so the weight box validates and reports its value before it is read.
        ProcessTabKey(False)
        ViewModel.Title = TitleTextBox.Text
        ViewModel.Size = SizePanel.SaveView
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        TitleTextBox.Text = ViewModel.Title
        SizePanel.LoadView(ViewModel.Size)
        WeightPanel.Weight = ViewModel.Weight.Value
        WeightPanel.Unit = ViewModel.Weight.Unit
    End Sub

    Private Sub WeightPanel_WeightChanged(ByVal Value As Decimal) Handles WeightPanel.WeightChanged
        ViewModel.Weight.Value = Value
    End Sub

    Private Sub WeightPanel_UnitChanged(ByVal Value As WeightUnitType) Handles WeightPanel.UnitChanged
        ViewModel.Weight.Unit = Value
    End Sub

End Class
End Namespace
