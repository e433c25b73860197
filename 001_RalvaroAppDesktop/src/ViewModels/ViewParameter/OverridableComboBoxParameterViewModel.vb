' A named parameter that wraps an overridable combo-box component instead of holding items itself.
Namespace ViewModels.ViewParameter
    Friend Class OverridableComboBoxParameterViewModel
        Implements IParameterViewModel

        Public Property Name As String Implements IParameterViewModel.Name
        Public Property ComboBox As OverridableComboBoxComponentViewModel

    End Class
End Namespace
