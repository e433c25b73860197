' Directions for pinning a window: LEFT or DOWN.
Namespace ViewModels.Window

    Friend Enum PinDirection

        LEFT
        DOWN

    End Enum

End Namespace
