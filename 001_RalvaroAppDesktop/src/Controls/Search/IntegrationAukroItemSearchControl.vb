Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.ViewModels.Window.Search
Namespace Controls.Search
''' <summary>
''' Ovládací prvek zobrazující možnosti jak vyhledávat položky.
''' </summary>
Friend Class IntegrationAukroItemSearchControl
    ''' <summary>
    ''' Událost vyvolaná při požadavku na vyhledání.
    ''' </summary>
    Public Event SearchRequest()
    ''' <summary>
    ''' Událost vyvolaná při požadavku na odchod z vyhledávání.
    ''' </summary>
    Public Event SearchEscapeRequest()
    ''' <summary>
    ''' Model zobrazení.
    ''' </summary>
    Private ViewModel As IntegrationAukroItemSearchViewModel
    ''' <summary>
    ''' Uloží aktuální nastavení do modelu zobrazení.
    ''' </summary>
    Public Function SaveViewModel() As IntegrationAukroItemSearchViewModel
        ' LoadViewModel must have run first, because the values are written into the model it
        ' stored.
        With Me.ViewModel
            .SelectedAccount = Me.AccountComboBox.SelectedItem
            .SelectedStatus = Me.StatusComboBox.SelectedItem
            .Id = Me.TryParseLong(Me.IdTextBox.Text)
            .Title = Me.TitleTextBox.Text
            Me.SaveNodeCollectionViewModel(Me.CategoryTreeView.Nodes)
        End With
        Return Me.ViewModel
    End Function
    ''' <summary>
    ''' Nahraje model zobrazení.
    ''' </summary>
    ''' <param name="ViewModel">Model zobrazení</param>
    Public Sub LoadViewModel(ViewModel As IntegrationAukroItemSearchViewModel)
        'Nastavení základních hodnot
        Me.ViewModel = ViewModel
        ' The tree is cleared first so that loading again does not add the categories a second
        ' time.
        Me.CategoryTreeView.Nodes.Clear()
        'Nahrání dat
        With ViewModel
            Me.AccountComboBox.DataSource = .AccountCollection
            ' The selection is set only after DataSource, because assigning DataSource replaces
            ' the items and the selection.
            Me.AccountComboBox.SelectedItem = .SelectedAccount
            Me.StatusComboBox.DataSource = .StatusCollection.ToList
            Me.StatusComboBox.SelectedItem = .SelectedStatus
            ' With no ID the box is left empty, which saves back as Nothing.
            Me.IdTextBox.Text = If(.Id Is Nothing, String.Empty, .Id.Value.ToString)
            Me.TitleTextBox.Text = .Title
            For Each Category In .CategoryCollection
                Me.LoadNodeCollectionViewModel(Category, Me.CategoryTreeView.Nodes)
            Next
        End With
    End Sub
    ''' <summary>
    ''' Nastaví focus na ovládací prvek.
    ''' </summary>
    Public Sub SetFocus()
        Me.StatusComboBox.Select()
    End Sub
    ''' <summary>
    ''' Načte model zobrazení a vloží je do kolekce uzlů.
    ''' </summary>
    ''' <param name="Category">Model zobrazení</param>
    ''' <param name="NodeCollection">Kolekce uzlů</param>
    Private Sub LoadNodeCollectionViewModel(Category As TreeNodeViewModel, NodeCollection As TreeNodeCollection)
        'Vytvoření uzlu
        Dim Node As TreeNode = NodeCollection.Add(Category.Name)
        Node.Checked = Category.Checked
        Node.Tag = Category
        For Each Child In Category.ChildCollection
            Me.LoadNodeCollectionViewModel(Child, Node.Nodes)
        Next
        ' The node is expanded only after its children are added.
        If Category.Expanded Then Node.Expand()
    End Sub
    ''' <summary>
    ''' Uloží kolekci uzlů videm do modelu zobrazení.
    ''' </summary>
    ''' <param name="NodeCollection">Kolekce uzlů</param>
    Private Sub SaveNodeCollectionViewModel(NodeCollection As TreeNodeCollection)
        For Each Node As TreeNode In NodeCollection
            ' Every node must carry in Tag the TreeNodeViewModel that LoadNodeCollectionViewModel
            ' put there, because the state is written back into those same objects.
            Dim Category As TreeNodeViewModel = Node.Tag
            Category.Checked = Node.Checked
            Category.Expanded = Node.IsExpanded
            Me.SaveNodeCollectionViewModel(Node.Nodes)
        Next
    End Sub
    ''' <summary>
    ''' Zpracuje textovou hodnotu na číslo.
    ''' </summary>
    ''' <param name="Value">Textová hodnota</param>
    Private Function TryParseLong(Value As String) As Long?
        Dim LongValue As Long
        ' Zero, negative, empty, non-numeric or out-of-range text all give Nothing, so no ID
        ' filter is stored. For example "42" gives 42, while "0" and "abc" give Nothing.
        If Long.TryParse(Value, LongValue) AndAlso LongValue > 0 Then
            Return LongValue
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Událost stisknutí klávesy na ovládacím prvku.
    ''' </summary>
    Private Sub Control_KeyDown(sender As Object, e As KeyEventArgs) Handles TitleTextBox.KeyDown, CategoryTreeView.KeyDown, StatusComboBox.KeyDown, IdTextBox.KeyDown, AccountComboBox.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                RaiseEvent SearchRequest()
                ' The key is suppressed so the focused control does not also handle Enter.
                e.SuppressKeyPress = True
            Case Keys.Escape
                RaiseEvent SearchEscapeRequest()
                e.SuppressKeyPress = True
        End Select
    End Sub

End Class
End Namespace
