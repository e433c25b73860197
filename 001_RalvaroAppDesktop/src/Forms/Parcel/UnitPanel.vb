' Binds a unit view model to child controls: LoadView fills code, size and weight from the model
' and keeps it, and SaveView writes code and size back into that same model instance. Weight edits
' reach the model right away through the panel's change events instead.
Imports Ralvaro.App.Desktop.ViewModels.Parcel
Imports Ralvaro.Model

Namespace Forms.Parcel
Public Class UnitPanel
    Private ViewModel As UnitViewModel

    ''' <summary>
    ''' Needs an earlier LoadView call; before that, ViewModel is Nothing.
    ''' </summary>
    Public Function SaveView() As UnitViewModel
        With ViewModel
            .Code = CodeTextBox.Text
            .Size = SizePanel.SaveView
        End With

        Return Me.ViewModel
    End Function

    Public Sub LoadView(ByVal ViewModel As UnitViewModel)
        Me.ViewModel = ViewModel
        With ViewModel
            CodeTextBox.Text = .Code
            SizePanel.LoadView(.Size)
            WeightPanel.Weight = .Weight.Value
            WeightPanel.Unit = .Weight.Unit

            ' The lambdas write into the model passed to this call, so weight needs no copying in
            ' SaveView.
            AddHandler WeightPanel.WeightChanged, Sub(Value As Decimal)
                                                      .Weight.Value = Value
                                                  End Sub
            AddHandler WeightPanel.UnitChanged, Sub(Value As WeightUnitType)
                                                    .Weight.Unit = Value
                                                End Sub
        End With
    End Sub

End Class
End Namespace
