' Date operators for search: on or before, equal, or on or after.
Namespace ViewModels.Window.Search

    Friend Enum DateOperatorType

        LessOrEqual
        Equal
        GreaterOrEqual

    End Enum

End Namespace
