Namespace Controls

    ''' <summary>
    ''' Combo box whose selection can be cleared back to none with Delete or Backspace, so a view
    ''' model can tell "not chosen" apart from the first item.
    ''' </summary>
    Public Class ExtendedComboBox
        Inherits ComboBox

        Public Property AllowNothing As Boolean

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If AllowNothing AndAlso (e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back) AndAlso DropDownStyle = ComboBoxStyle.DropDownList Then
                SelectedIndex = -1
                e.Handled = True
            End If

            MyBase.OnKeyDown(e)
        End Sub

    End Class

End Namespace
