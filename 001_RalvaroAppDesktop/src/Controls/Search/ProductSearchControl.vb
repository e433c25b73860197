' Binds a product search form to a ProductSearchViewModel in both directions, and turns the Enter
' and Escape keys into events for the host. LoadViewModel keeps the model it is given, fills the
' fields and rebuilds the category tree recursively. SaveViewModel writes the fields back into
' that same kept model and gathers the checked nodes from the whole tree. LoadViewModel must run
' before SaveViewModel, because saving writes into the stored model.
Imports Ralvaro.Platform.Database

Namespace Controls.Search
Friend Class ProductSearchControl
    Public Event SearchRequest()
    Public Event SearchEscapeRequest()
    Private ViewModel As ViewModels.Window.Search.ProductSearchViewModel
    Public Function SaveViewModel() As ViewModels.Window.Search.ProductSearchViewModel
        With Me.ViewModel
            ' Text that does not parse, or that is zero or negative, becomes no value, so an empty
            ' box clears the Id filter.
            .Id = Me.TryParseInteger(Me.IdTextBox.Text)
            .Title = Me.TitleTextBox.Text
            .SKU = Me.SkuTextBox.Text
            .Place = Me.PlaceTextBox.Text
            .Archived = Me.ArchiveCheckBox.Checked
            .IntegrationAukroItem = Me.TryParseLong(Me.IntegrationAukroItemTextBox.Text)
            ' A fresh list replaces the earlier selection instead of adding to it, so unchecking a
            ' node removes its category.
            Dim SelectedCategory As New List(Of Category)
            Me.AddNodeCategory(Me.CategoryTreeView.Nodes, SelectedCategory)
            .SelectedCategory = SelectedCategory
        End With

        Return Me.ViewModel
    End Function
    Public Sub LoadViewModel(ViewModel As ViewModels.Window.Search.ProductSearchViewModel)
        Me.ViewModel = ViewModel

        ' Clearing first keeps a repeated load from adding a second copy of the tree.
        Me.CategoryTreeView.Nodes.Clear()

        With ViewModel
            Me.IdTextBox.Text = If(.Id.HasValue, .Id.Value.ToString, String.Empty)
            Me.TitleTextBox.Text = .Title
            Me.SkuTextBox.Text = .SKU
            Me.PlaceTextBox.Text = .Place
            Me.ArchiveCheckBox.Checked = .Archived
            Me.IntegrationAukroItemTextBox.Text = If(.IntegrationAukroItem.HasValue, .IntegrationAukroItem.Value.ToString, String.Empty)
            For Each Category In .CategoryCollection
                Me.AddCategoryNode(Category, Me.CategoryTreeView.Nodes)
            Next
        End With
    End Sub
    Private Sub AddCategoryNode(Category As Category, NodeCollection As TreeNodeCollection)
        Dim Node = NodeCollection.Add(Category.Title)
        ' Contains relies on the Category's equality, so a selected category shows as checked only
        ' when it equals one found in CategoryCollection.
        Node.Checked = Me.ViewModel.SelectedCategory.Contains(Category)
        ' The Tag holds the category so that AddNodeCategory can read it back when saving.
        Node.Tag = Category
        For Each ChildCategory In Category.ChildCollection
            Me.AddCategoryNode(ChildCategory, Node.Nodes)
        Next
    End Sub
    Public Sub SetFocus()
        Me.TitleTextBox.Select()
    End Sub
    Private Sub AddNodeCategory(NodeCollection As TreeNodeCollection, CategoryCollection As ICollection(Of Category))
        For Each Node As TreeNode In NodeCollection
            If Node.Checked Then
                CategoryCollection.Add(CType(Node.Tag, Category))
            End If
            ' The walk goes into the children even when the parent is unchecked, so a checked
            ' child under an unchecked parent still counts.
            Me.AddNodeCategory(Node.Nodes, CategoryCollection)
        Next
    End Sub
    Private Function TryParseInteger(Value As String) As Integer?
        Dim IntegerValue As Integer

        ' For example, "12" gives 12, while "0", "-5" and "abc" all give no value.
        If Integer.TryParse(Value, IntegerValue) AndAlso
            IntegerValue > 0 Then
            Return IntegerValue
        Else
            Return New Integer?
        End If
    End Function
    Private Function TryParseLong(Value As String) As Long?
        Dim LongValue As Long

        If Long.TryParse(Value, LongValue) AndAlso
            LongValue > 0 Then
            Return LongValue
        Else
            Return New Long?
        End If
    End Function
    Private Sub Control_KeyDown(sender As Object, e As KeyEventArgs) Handles TitleTextBox.KeyDown,
                                                                       ArchiveCheckBox.KeyDown,
                                                                       PlaceTextBox.KeyDown,
                                                                       SkuTextBox.KeyDown,
                                                                       IntegrationAukroItemTextBox.KeyDown,
                                                                       IdTextBox.KeyDown,
                                                                       CategoryTreeView.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                RaiseEvent SearchRequest()
                ' Suppressing the key press stops the key from also acting on the focused control
                ' after the event is raised.
                e.SuppressKeyPress = True
            Case Keys.Escape
                RaiseEvent SearchEscapeRequest()
                e.SuppressKeyPress = True
        End Select
    End Sub
End Class
End Namespace
