' Lets the user edit a weight and its unit without keeping state of its own. Callers push values
' in through the write-only Weight and Unit properties and learn of user edits through the
' WeightChanged and UnitChanged events.
Imports Ralvaro.Model

Namespace Controls
Public Class WeightPanel
    Implements IWeightComponent

    Public Event WeightChanged As IWeightComponent.WeightChangedEventHandler Implements IWeightComponent.WeightChanged
    Public Event UnitChanged As IWeightComponent.UnitChangedEventHandler Implements IWeightComponent.UnitChanged

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Public WriteOnly Property Weight() As Decimal Implements IWeightComponent.Weight
        Set(ByVal Value As Decimal)
            Me.ValueTextBox.Value = Value
        End Set
    End Property

    Public WriteOnly Property Unit() As Ralvaro.Model.WeightUnitType Implements IWeightComponent.Unit
        Set(ByVal Value As Ralvaro.Model.WeightUnitType)
            ' The unit's numeric enum value is used directly as the combo index, so the combo
            ' items must follow the WeightUnitType order.
            Me.UnitComboBox.SelectedIndex = Value
        End Set
    End Property

    Private Sub ValueTextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValueTextBox.Validated
        RaiseEvent WeightChanged(ValueTextBox.Value)
    End Sub

    ''' <summary>
    ''' This fires only on a user selection, not when the Unit setter changes the index.
    ''' </summary>
    Private Sub UnitComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnitComboBox.SelectionChangeCommitted
        RaiseEvent UnitChanged(CType(UnitComboBox.SelectedIndex, WeightUnitType))
    End Sub
End Class
End Namespace
