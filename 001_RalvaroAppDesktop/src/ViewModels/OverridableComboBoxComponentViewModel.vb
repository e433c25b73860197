' Bundles a combo box's items, its selected item and an override button; the combo starts enabled
' because Enabled defaults to True.
Namespace ViewModels
Friend Class OverridableComboBoxComponentViewModel
    Public Property Enabled As Boolean =True

    Public Property ItemCollection As IEnumerable(Of ComboBoxItemViewModel)

    Public Property SelectedItem As ComboBoxItemViewModel

    Public Property OverrideButton As ParameterOverrideButtonViewModel
End Class 'OverridableComboBoxComponentViewModel
End Namespace
