' Copies a search view model into the account combo box, id and title text boxes and category
' tree, and writes the user's edits back into it on request. LoadViewModel must run before
' SaveViewModel, because saving writes into the instance kept from the last load and reads each
' tree node's Tag, which loading sets. Enter and Escape in any input raise events so the host can
' run or cancel the search.
Imports System.Windows.Forms
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.ViewModels.Window.Search

Namespace Controls.Search
Friend Class IntegrationAukroOfferSearchControl
    Public Event SearchRequest()
    Public Event SearchEscapeRequest()

    ''' <summary>
    ''' Set by LoadViewModel; SaveViewModel changes and returns this same instance rather than a new
    ''' one.
    ''' </summary>
    Private ViewModel As IntegrationAukroOfferSearchViewModel

    Public Function SaveViewModel() As IntegrationAukroOfferSearchViewModel
        With ViewModel
            .SelectedAccount = DirectCast(AccountComboBox.SelectedItem, ComboBoxItemViewModel)
            .Id = TryParseLong(IdTextBox.Text)
            .Title = TitleTextBox.Text

            'Save category tree view
            SaveNodeCollectionViewModel(CategoryTreeView.Nodes)
        End With

        Return ViewModel
    End Function
    Public Sub LoadViewModel(ByVal ViewModel As IntegrationAukroOfferSearchViewModel)
        Me.ViewModel = ViewModel

        ' Clearing first stops a reload from adding a second copy of every category.
        CategoryTreeView.Nodes.Clear()

        With ViewModel
            'Load account collection
            AccountComboBox.DataSource = .AccountCollection
            AccountComboBox.SelectedItem = .SelectedAccount

            IdTextBox.Text = If(.Id Is Nothing, String.Empty, .Id.Value.ToString)
            TitleTextBox.Text = .Title

            'Load category tree view
            For Each category In .CategoryCollection
                LoadNodeCollectionViewModel(category, CategoryTreeView.Nodes)
            Next
        End With
    End Sub
    Public Sub SetFocus()
        AccountComboBox.Select()
    End Sub

    Private Sub LoadNodeCollectionViewModel(ByVal Category As TreeNodeViewModel, ByVal NodeCollection As TreeNodeCollection)
        Dim node = NodeCollection.Add(Category.Name)
        node.Checked = Category.Checked
        ' Tag keeps the source view model so saving can write check and expand state straight back
        ' to it.
        node.Tag = Category

        'Load children
        For Each subCategory In Category.ChildCollection
            LoadNodeCollectionViewModel(subCategory, node.Nodes)
        Next

        'Expand node
        If Category.Expanded Then node.Expand()
    End Sub
    Private Sub SaveNodeCollectionViewModel(ByVal NodeCollection As TreeNodeCollection)
        For Each node As TreeNode In NodeCollection
            Dim category = DirectCast(node.Tag, TreeNodeViewModel)
            category.Checked = node.Checked
            category.Expanded = node.IsExpanded

            'Save children
            SaveNodeCollectionViewModel(node.Nodes)
        Next
    End Sub

    ''' <summary>
    ''' Only positive numbers survive: "42" gives 42, while "0", "-5", "abc" or blank give Nothing.
    ''' </summary>
    Private Function TryParseLong(ByVal Value As String) As Long?
        Dim result As Long

        If Long.TryParse(Value, result) AndAlso result > 0 Then
            Return result
        Else
            Return Nothing
        End If
    End Function
    Private Sub Control_KeyDown(sender As Object, e As KeyEventArgs) Handles TitleTextBox.KeyDown, CategoryTreeView.KeyDown, AccountComboBox.KeyDown, IdTextBox.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                RaiseEvent SearchRequest()
                ' Suppressing the key press keeps the key from reaching the focused control as
                ' normal input.
                e.SuppressKeyPress = True
            Case Keys.Escape
                RaiseEvent SearchEscapeRequest()
                e.SuppressKeyPress = True
        End Select
    End Sub
End Class
End Namespace
