' Logical And and Or for joining search conditions; the brackets escape VB keywords.
Namespace Platform.Search

    Friend Enum ComplexOperatorType

        [And]
        [Or]

    End Enum
End Namespace
