' Builds an Aukro category picker. GetViewModel loads every category, turns the hierarchy into
' WinForms tree nodes and records each category–node pair in a shared mapper. Form events then
' write the chosen category into the form model, either by mapping a clicked node back to its
' entity or by looking up an ID typed into an input dialog. Confirm and Cancel only set the dialog
' result. The mapper must be filled by GetViewModel before any node can be mapped back.
Imports System.Data.Entity
Imports Ralvaro.Platform.Database
Imports WinFormToolkit

Namespace Controllers.Form
Friend Class IntegrationAukroCategorySelectionFormController
    Inherits FormController(Of IntegrationAukroCategoryFormModel, ViewModels.Integration.Aukro.CategorySelectionViewModel)

#Region "Fields"

    ''' <summary>
    ''' Two-way link between category entities and their tree nodes. It is filled while the tree is
    ''' built and read when a node is clicked or a preselected category is highlighted.
    ''' </summary>
    Private ReadOnly CategoryViewModelMapper As New ViewModelMapper(Of IntegrationAukroCategory, TreeNode)

#End Region

#Region "Construtor"

    Public Sub New(ByVal DB As Context)
        MyBase.New(DB)
    End Sub

#End Region

#Region "Configuration"

    ''' <summary>
    ''' Location, size and window state are read from and written to application settings, which
    ''' must be user-scoped because application-scoped settings have no setters.
    ''' </summary>
    Protected Overrides Property FormLocation As Point
        Get
            Return My.Settings.IntegrationAukroCategorySelectionFormLocation
        End Get
        Set(value As Point)
            My.Settings.IntegrationAukroCategorySelectionFormLocation = value
        End Set
    End Property

    Protected Overrides Property FormSize As Size
        Get
            Return My.Settings.IntegrationAukroCategorySelectionFormSize
        End Get
        Set(value As Size)
            My.Settings.IntegrationAukroCategorySelectionFormSize = value
        End Set
    End Property

    Protected Overrides Property FormWindowState As FormWindowState
        Get
            Return My.Settings.IntegrationAukroCategorySelectionFormState
        End Get
        Set(value As FormWindowState)
            My.Settings.IntegrationAukroCategorySelectionFormState = value
        End Set
    End Property

#End Region

#Region "Form"

    Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.Integration.Aukro.CategorySelectionViewModel)

        Dim Form As Forms.Shop.Aukro.CategoryForm

        Form = New Forms.Shop.Aukro.CategoryForm

        AddHandler Form.ConfirmClicked, AddressOf Form_ConfirmClicked
        AddHandler Form.CancelClicked, AddressOf Form_CancelButton
        AddHandler Form.FindClicked, AddressOf Form_FindClicked
        AddHandler Form.CategorySelected, AddressOf Form_CategorySelected

        Return Form

    End Function

    Private Sub Form_CategorySelected(ByVal Sender As Forms.Shop.Aukro.CategoryForm, ByVal ViewModel As TreeNode)

        Model.SelectedCategory = CategoryViewModelMapper.GetModel(ViewModel)

    End Sub

    Private Sub Form_ConfirmClicked(ByVal Sender As Forms.Shop.Aukro.CategoryForm)

        ' Setting DialogResult on a form shown modally closes it and hands this value back to the
        ' caller.
        Sender.DialogResult = DialogResult.OK

    End Sub

    Private Sub Form_CancelButton(ByVal Sender As Forms.Shop.Aukro.CategoryForm)

        Sender.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub Form_FindClicked(ByVal Sender As Forms.Shop.Aukro.CategoryForm)

        Dim Input As String
        Dim ID As Integer

        Using InputForm As New Forms.InputForm("Hledání kategorie pro Aukro.cz", "Zadejte ID kategorie:", String.Empty, False)

            ' Cancelling the ID dialog leaves the current selection untouched.
            If InputForm.ShowDialog() <> DialogResult.OK Then Return

            Input = InputForm.Input

            ' Non-numeric text such as "12a" shows an error and keeps the earlier selection.
            If Not Integer.TryParse(Input, ID) Then

                MessageBox.Show("Zadané ID nemá číselný formát!", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Return

            End If

            ' DbSet.Find checks entities already tracked by the context before querying. A miss
            ' sets SelectedCategory to Nothing, replacing any earlier choice.
            Model.SelectedCategory = DB.IntegrationAukroCategory.Find(ID)

            If (Model.SelectedCategory Is Nothing) Then

                MessageBox.Show("Nebyla nalezena žádná kategorie se zadaným ID!", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End Using

    End Sub

#End Region

#Region "ViewModel"

    Protected Overrides Function GetViewModel(ByVal Model As IntegrationAukroCategoryFormModel) As ViewModels.Integration.Aukro.CategorySelectionViewModel

        ' Loading the whole table up front lets relationship fix-up fill each ChildCollection from
        ' memory.
        DB.IntegrationAukroCategory.Load()

        ' With lazy loading off, reading ChildCollection below issues no query per category and
        ' sees only the entities loaded above.
        DB.Configuration.LazyLoadingEnabled = False

        Dim RootCategories As New List(Of TreeNode)

        ' Roots are categories without a parent and keep the order of the local set, while
        ' PopulateCategories sorts each child level by name.
        For Each Category In DB.IntegrationAukroCategory.Local.Where(Function(x) x.Parent Is Nothing).ToList
            Dim RootNode As New TreeNode() With {.Text = Category.Name}
            PopulateCategories(RootNode.Nodes, Category.ChildCollection)
            CategoryViewModelMapper.SetViewModel(Category, RootNode)
            RootCategories.Add(RootNode)
        Next

        DB.Configuration.LazyLoadingEnabled = True

        ' The selected node is found through the mapper, which works because every loaded category
        ' was registered above; no selection gives Nothing.
        Return New ViewModels.Integration.Aukro.CategorySelectionViewModel With {.TreeNodeCollection = RootCategories, .SelectedTreeNode = If(Model.SelectedCategory Is Nothing, Nothing, CategoryViewModelMapper.GetViewModel(Model.SelectedCategory))}

    End Function

    Private Sub PopulateCategories(ByVal Nodes As TreeNodeCollection, ByVal Categories As IEnumerable(Of IntegrationAukroCategory))

        ' Depth-first: each child's subtree is built before its own node is registered, and ToList
        ' snapshots the sorted sequence.
        For Each Category In Categories.OrderBy(Function(x) x.Name).ToList
            Dim Node As TreeNode

            Node = Nodes.Add(Category.Name)

            PopulateCategories(Node.Nodes, Category.ChildCollection)

            CategoryViewModelMapper.SetViewModel(Category, Node)
        Next

    End Sub

#End Region

End Class
End Namespace
