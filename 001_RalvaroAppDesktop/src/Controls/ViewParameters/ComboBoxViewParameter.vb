' Adapts a combo-box parameter view model to IViewParameter. The combo lists the model's item
' collection and shows items by their Value member. The model's selected item is copied into the
' combo on Load and back out on Save.
Namespace Controls.ViewParameters
Friend Class ComboBoxViewParameter(Of TItem)
    Implements IViewParameter

    Protected _Control As ExtendedComboBox
    Dim ViewModel As ViewModels.ViewParameter.ComboBoxParameterViewModel(Of TItem)

    ReadOnly Property Control As Control Implements IViewParameter.Control
        Get
            Return Me._Control
        End Get
    End Property

    ReadOnly Property Name As String Implements IViewParameter.Name
        Get
            Return Me.ViewModel.Name
        End Get
    End Property

    Sub Save() Implements IViewParameter.Save
        Me.ViewModel.SelectedItem = Me._Control.SelectedItem
    End Sub

    Sub Load() Implements IViewParameter.Load
        ' The data source is bound before selecting, because SelectedItem can only match an item
        ' already in the list.
        Me._Control.DataSource = Me.ViewModel.ItemCollection
        Me._Control.SelectedItem = Me.ViewModel.SelectedItem
    End Sub

    Sub New(ByVal ViewModel As ViewModels.ViewParameter.ComboBoxParameterViewModel(Of TItem))
        Me.ViewModel = ViewModel
        Me._Control = New ExtendedComboBox() With {.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top, .DropDownStyle = ComboBoxStyle.DropDownList, .AllowNothing = True, .DisplayMember = "Value"}
        Me._Control.CreateControl()
    End Sub
End Class
End Namespace
