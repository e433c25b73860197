' Carries only whether the override button is enabled, which defaults to False.
Namespace ViewModels
Friend Class ParameterOverrideButtonViewModel

    Public Property Enabled As Boolean
End Class
End Namespace
