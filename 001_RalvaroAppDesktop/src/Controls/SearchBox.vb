' A WinForms search bar that copies a SearchBoxViewModel into its child controls and turns user
' actions into events for its owner. The owner first calls the full LoadViewModel, which keeps the
' model and fills every control while SuppressEvents blocks change events. The button and pin
' overloads later update one part and store it back into the kept model. SaveViewModel copies the
' text and favorite selection into that same instance and returns it.
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.ViewModels.Window

Namespace Controls
Friend Class SearchBox
    Public Event SearchRequest(ByVal Value As String)
    Public Event SearchSaveRequest(ByVal Value As String)
    Public Event SearchSaveAsRequest(ByVal Value As String)
    Public Event SearchExpressionChanged(ByVal Value As String)
    Public Event SearchDeleteRequest()
    Public Event SearchPinRequest()
    Public Event SearchTypeRequest()
    Public Event SearchCloseRequest()
    Public Event SearchEscapeRequest()
    Public Event FavoriteSelectionChangeRequest(ByVal SelectedFavorite As ComboBoxItemViewModel)

    Private ViewModel As SearchBoxViewModel
    ''' <summary>
    ''' True only while the full LoadViewModel fills the controls, so setting them from code is not
    ''' reported as a user edit.
    ''' </summary>
    Private SuppressEvents As Boolean
    ''' <summary>
    ''' Must run before the button or pin overload or SaveViewModel, because those use the stored
    ''' ViewModel field and fail if it is still Nothing.
    ''' </summary>
    Public Sub LoadViewModel(ByVal ViewModel As SearchBoxViewModel)
        Me.ViewModel = ViewModel
        ' Setting DataSource, SelectedItem and Text raises SelectedValueChanged and TextChanged,
        ' and this flag keeps those handlers from raising events.
        SuppressEvents = True

        With ViewModel
            FavoriteComboBox.DataSource = .FavoriteCollection
            FavoriteComboBox.SelectedItem = .SelectedFavorite
            LoadViewModel(.SearchExpression)
            LoadViewModel(.SearchButton)
            SearchTypeButton.Enabled = .TypeEnabled
            LoadViewModel(.PinDirection)
        End With

        SuppressEvents = False
    End Sub
    ''' <summary>
    ''' Can be called again after a full load to switch the Save, Save As and Delete items on or
    ''' off.
    ''' </summary>
    Public Sub LoadViewModel(ByVal ViewModel As SearchButtonViewModel)
        Me.ViewModel.SearchButton = ViewModel

        With ViewModel
            SaveMenuItem.Enabled = .SaveEnabled
            SaveAsMenuItem.Enabled = .SaveAsEnabled
            DeleteMenuItem.Enabled = .DeleteEnabled
        End With
    End Sub
    Public Sub LoadViewModel(ByVal SearchExpression As String)
        SearchTextBox.Text = SearchExpression
    End Sub
    ''' <summary>
    ''' Only LEFT and DOWN change the image; any other value is still stored but keeps the previous
    ''' image.
    ''' </summary>
    Public Sub LoadViewModel(ByVal PinDirection As PinDirection)
        ViewModel.PinDirection = PinDirection

        Select Case PinDirection
            Case Window.PinDirection.LEFT
                SearchPinButton.Image = My.Resources.pin_left
            Case Window.PinDirection.DOWN
                SearchPinButton.Image = My.Resources.pin_down
        End Select
    End Sub
    ''' <summary>
    ''' Updates and returns the instance given to LoadViewModel rather than a new one, and an empty
    ''' combo selection sets SelectedFavorite to Nothing.
    ''' </summary>
    Public Function SaveViewModel() As SearchBoxViewModel
        With ViewModel
            .SearchExpression = SearchTextBox.Text
            If FavoriteComboBox.SelectedItem IsNot Nothing Then
                .SelectedFavorite = DirectCast(FavoriteComboBox.SelectedItem, ComboBoxItemViewModel)
            Else
                .SelectedFavorite = Nothing
            End If
        End With

        Return ViewModel
    End Function
    ''' <summary>
    ''' Focus given to the control always goes to the favorite combo box, whatever the direction.
    ''' </summary>
    Protected Overrides Sub [Select](ByVal directed As Boolean, ByVal forward As Boolean)
        FavoriteComboBox.Select()
    End Sub
    ''' <summary>
    ''' The text box and the combo box share this handler, so Enter in either runs a search with the
    ''' text box text.
    ''' </summary>
    Private Sub SearchTextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles SearchTextBox.KeyDown, FavoriteComboBox.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' PerformClick goes through SearchButton_ButtonClick, so SearchRequest is raised
                ' there.
                SearchButton.PerformClick()
                ' Stops the key press from reaching the focused control.
                e.SuppressKeyPress = True
            Case Keys.Escape
                RaiseEvent SearchEscapeRequest()
                e.SuppressKeyPress = True   'Zabraňuje zvuku stisku Escape, když je aktivní predikce automatického doplňování
        End Select
    End Sub
    Private Sub SearchTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SearchTextBox.TextChanged
        If SuppressEvents Then Return
        RaiseEvent SearchExpressionChanged(SearchTextBox.Text)
    End Sub
    Private Sub SearchButton_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles SearchButton.ButtonClick
        RaiseEvent SearchRequest(SearchTextBox.Text)
    End Sub
    Private Sub SaveMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveMenuItem.Click
        RaiseEvent SearchSaveRequest(SearchTextBox.Text)
    End Sub
    Private Sub SaveAsMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAsMenuItem.Click
        RaiseEvent SearchSaveAsRequest(SearchTextBox.Text)
    End Sub
    Private Sub DeleteMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteMenuItem.Click
        RaiseEvent SearchDeleteRequest()
    End Sub
    Private Sub SearchPinButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchPinButton.Click
        RaiseEvent SearchPinRequest()
    End Sub
    Private Sub SearchTypeButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchTypeButton.Click
        RaiseEvent SearchTypeRequest()
    End Sub
    Private Sub CloseSearchButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseSearchButton.Click
        RaiseEvent SearchCloseRequest()
    End Sub
    ''' <summary>
    ''' Passes Nothing when the selection is cleared.
    ''' </summary>
    Private Sub FavoriteComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FavoriteComboBox.SelectedValueChanged
        If SuppressEvents Then Return
        RaiseEvent FavoriteSelectionChangeRequest(DirectCast(FavoriteComboBox.SelectedItem, ComboBoxItemViewModel))
    End Sub
End Class
End Namespace
