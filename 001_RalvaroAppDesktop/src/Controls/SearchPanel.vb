' Hosts the search panel's favorite picker and buttons, turning clicks and Enter/Escape keys into
' parameterless events that the host window handles. LoadViewModel copies a view model's
' favorites, selection and pin direction into the controls, and SaveViewModel writes the selection
' back into that same object. Choosing a favorite disables the four search controls, both on load
' and when the user commits a new selection.
Imports Ralvaro.Database.Utils
Imports Ralvaro.Platform

Namespace Controls
Partial Class SearchPanel
    Inherits UserControl

    Public Event SearchRequest()
    Public Event SearchPinRequest()
    Public Event SearchTypeRequest()
    Public Event SearchCloseRequest()
    Public Event SearchEscapeRequest()
    Public Event SearchClearRequest()

    ''' <summary>
    ''' Set only by LoadViewModel; SaveViewModel reads it without a null check, so LoadViewModel
    ''' must run first.
    ''' </summary>
    Private ViewModel As ViewModels.Window.SearchPanelViewModel

    Public Sub LoadViewModel(ViewModel As ViewModels.Window.SearchPanelViewModel)
        Me.ViewModel = ViewModel
        With ViewModel
            FavoriteComboBox.DataSource = .FavoriteCollection
            FavoriteComboBox.SelectedItem = .SelectedFavorite

            ' A PinDirection other than LEFT or DOWN leaves the pin button's current image in
            ' place.
            Select Case .PinDirection
                Case ViewModels.Window.PinDirection.LEFT
                    SearchPinButton.Image = My.Resources.pin_left
                Case ViewModels.Window.PinDirection.DOWN
                    SearchPinButton.Image = My.Resources.pin_down
            End Select

            ' Any selected favorite disables all four search controls; with none selected they
            ' stay usable.
            ProductSearchControl.Enabled = (.SelectedFavorite Is Nothing)
            SellSearchControl.Enabled = (.SelectedFavorite Is Nothing)
            IntegrationAukroItemSearchControl.Enabled = (.SelectedFavorite Is Nothing)
            IntegrationAukroOfferSearchControl.Enabled = (.SelectedFavorite Is Nothing)
        End With
    End Sub

    ''' <summary>
    ''' Writes into the object passed to LoadViewModel and returns that same object, not a copy.
    ''' </summary>
    Public Function SaveViewModel() As ViewModels.Window.SearchPanelViewModel
        With ViewModel
            If FavoriteComboBox.SelectedItem IsNot Nothing Then
                .SelectedFavorite = DirectCast(FavoriteComboBox.SelectedItem, ViewModels.ComboBoxItemViewModel)
            Else
                .SelectedFavorite = Nothing
            End If
        End With

        Return ViewModel
    End Function

    Private Sub ComboBox_KeyDown(sender As Object, e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Enter
                SearchButton.PerformClick()
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' Ignores the direction arguments, so tabbing into the panel or calling Select always focuses
    ''' the favorite combo box.
    ''' </summary>
    Protected Overrides Sub [Select](directed As Boolean, forward As Boolean)
        FavoriteComboBox.Select()
    End Sub

    Private Sub SearchButton_ButtonClick(sender As Object, e As EventArgs) Handles SearchButton.Click
        RaiseEvent SearchRequest()
    End Sub

    Private Sub SearchPinButton_Click(sender As Object, e As EventArgs) Handles SearchPinButton.Click
        RaiseEvent SearchPinRequest()
    End Sub

    Private Sub SearchTypeButton_Click(sender As Object, e As EventArgs) Handles SearchTypeButton.Click
        RaiseEvent SearchTypeRequest()
    End Sub

    Private Sub CloseSearchButton_Click(sender As Object, e As EventArgs) Handles CloseSearchButton.Click
        RaiseEvent SearchCloseRequest()
    End Sub

    ''' <summary>
    ''' SuppressKeyPress keeps Escape from also reaching the focused button or link after the event
    ''' is raised.
    ''' </summary>
    Private Sub Control_KeyDown(sender As Object, e As KeyEventArgs) Handles SearchButton.KeyDown, SearchTypeButton.KeyDown, CloseSearchButton.KeyDown, SearchPinButton.KeyDown, ClearLink.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                RaiseEvent SearchEscapeRequest()
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' Enter raises SearchRequest directly instead of clicking SearchButton.
    ''' </summary>
    Private Sub FavouriteComboBox_KeyDown(sender As Object, e As KeyEventArgs) Handles FavoriteComboBox.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                RaiseEvent SearchRequest()
                e.SuppressKeyPress = True
            Case Keys.Escape
                RaiseEvent SearchEscapeRequest()
                e.SuppressKeyPress = True
        End Select
    End Sub

    Private Sub ClearLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ClearLink.LinkClicked
        RaiseEvent SearchClearRequest()
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on user changes, not when code sets SelectedItem, which
    ''' is why LoadViewModel sets the enabled states itself.
    ''' </summary>
    Private Sub FavouriteComboBox_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles FavoriteComboBox.SelectionChangeCommitted
        Dim selectedItem = FavoriteComboBox.SelectedItem

        ProductSearchControl.Enabled = (selectedItem Is Nothing)
        SellSearchControl.Enabled = (selectedItem Is Nothing)
        IntegrationAukroItemSearchControl.Enabled = (selectedItem Is Nothing)
        IntegrationAukroOfferSearchControl.Enabled = (selectedItem Is Nothing)
    End Sub
End Class
End Namespace
