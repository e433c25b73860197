' A weight as a decimal amount plus the unit it is measured in.
Imports Ralvaro.Model

Namespace ViewModels
    Public Class WeightViewModel

        Public Property Value As Decimal
        Public Property Unit As WeightUnitType

    End Class
End Namespace
