' A weight input whose value and unit are set write-only and reported back through separate change
' events.
Imports Ralvaro.Model

Namespace Controls

    Public Interface IWeightComponent

        WriteOnly Property Weight As Decimal
        WriteOnly Property Unit As WeightUnitType

        Event WeightChanged(ByVal Value As Decimal)
        Event UnitChanged(ByVal Value As WeightUnitType)

    End Interface

End Namespace
