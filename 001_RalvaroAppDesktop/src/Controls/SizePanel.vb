' Copies a size's width, height, depth and unit between a view model and the panel's controls,
' writing edits back into the same instance.
Imports Ralvaro.Model

Namespace Controls
Public Class SizePanel 
    Private ViewModel As ViewModels.SizeViewModel

    ''' <summary>
    ''' Needs LoadView called first to supply the view model.
    ''' </summary>
    Public Function SaveView() As ViewModels.SizeViewModel
        With Me.ViewModel
            .Depth = Me.DepthTextBox.Value
            .Height = Me.HeightTextBox.Value
            .Width = Me.WidthTextBox.Value
            ' Unit is stored as the combo box index.
            .Unit = Me.UnitComboBox.SelectedIndex
        End With

        Return Me.ViewModel
    End Function


    Public Sub LoadView(ByVal ViewModel As ViewModels.SizeViewModel)
        Me.ViewModel = ViewModel

        With Me.ViewModel
            Me.WidthTextBox.Value = .Width
            Me.HeightTextBox.Value = .Height
            Me.DepthTextBox.Value = .Depth
            Me.UnitComboBox.SelectedIndex = .Unit
        End With
    End Sub
End Class
End Namespace
