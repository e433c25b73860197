' Wraps a combo box and an override button as one component that is fed from a view model and
' reports back only through events. SetViewModel pushes the items, the enabled state, the button's
' visibility and icon, and the selection into the controls. User actions come back out as events:
' ValueChanged fires when the combo box validates rather than on every change, and OverrideClicked
' leaves the response to the owner.
Imports WinFormToolkit

Namespace Components
Friend Class OverridableComboBoxComponent
    Implements IComponent(Of ViewModels.OverridableComboBoxComponentViewModel)

#Region "Events"
    Public Event OverrideClicked(Sender As OverridableComboBoxComponent)
    Public Event ValueChanged(Sender As OverridableComboBoxComponent, ViewModel As ViewModels.ComboBoxItemViewModel)
#End Region

    Public Sub SetViewModel(ViewModel As ViewModels.OverridableComboBoxComponentViewModel) Implements IComponent(Of ViewModels.OverridableComboBoxComponentViewModel).SetViewModel
        Me.ComboBox.DataSource = ViewModel.ItemCollection.ToList
        Me.ComboBox.Enabled = ViewModel.Enabled
        Me.OverrideButton.Visible = ViewModel.OverrideButton IsNot Nothing
        If ViewModel.OverrideButton IsNot Nothing Then
            ' An enabled override gets the edit icon and a disabled one gets the remove icon, but
            ' the button itself is never disabled here.
            Me.OverrideButton.BackgroundImage = If(ViewModel.OverrideButton.Enabled, My.Resources.edit_16x16, My.Resources.remove_16x16)
        End If
        ' The selection is set last because assigning a new DataSource resets the selected item.
        Me.ComboBox.SelectedItem = ViewModel.SelectedItem
    End Sub

    Private Sub ComboBox_Validated(sender As Object, e As EventArgs) Handles ComboBox.Validated
        RaiseEvent ValueChanged(Me, DirectCast(DirectCast(sender, Controls.ExtendedComboBox).SelectedItem, ViewModels.ComboBoxItemViewModel))
    End Sub

    Private Sub OverrideButton_Click(sender As Object, e As EventArgs) Handles OverrideButton.Click
        RaiseEvent OverrideClicked(Me)
    End Sub

End Class
End Namespace
