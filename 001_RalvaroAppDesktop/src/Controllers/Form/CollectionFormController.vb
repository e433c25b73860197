' Runs a modal list dialog over a collection of entities and keeps a two-way map between each
' model object and the row view model shown in the grid. ShowDialog stores the source and builds
' the dialog's view model with the title, view name and optional toolbar. It then gets a new form
' from the subclass and shows it modally. The form's Load event fills the grid through RefreshView
' and restores the saved window placement. Every entity/row pair is registered in Mapper, which is
' what lets selection, double-click and SelectEntity translate between rows and entities.
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Platform.Database
Imports WinFormToolkit

Namespace Controllers.Form
    Friend MustInherit Class CollectionFormController(Of TSource, TModel As Class, TViewModel As Class)
        Implements IFormController(Of DialogResult, TSource)

#Disable Warning IDT001 'Events should end with 'EventHandler' instead of 'Handler'
        ''' <summary>
        ''' Raised with whatever Mapper resolves for a double-clicked row; unlike EntitySelected,
        ''' there is no Nothing check before raising.
        ''' </summary>
        Protected Event EntityDoubleClicked(ByVal Entity As TModel)
#Enable Warning IDT001 'Events should end with 'EventHandler' instead of 'Handler'
#Disable Warning IDT001 'Events should end with 'EventHandler' instead of 'Handler'
        ''' <summary>
        ''' Raised for a selected row only when Mapper resolves that row to an entity.
        ''' </summary>
        Protected Event EntitySelected(ByVal Entity As TModel)
#Enable Warning IDT001 'Events should end with 'EventHandler' instead of 'Handler'
        Protected ReadOnly DB As Context

        Private WithEvents Form As CollectionForm(Of TViewModel)


        Protected ReadOnly Mapper As ViewModelMapper(Of TModel, TViewModel)
        ''' <summary>
        ''' Placement is saved on FormClosed and re-applied on Load through one set of settings
        ''' keys, so every subclass shares the same stored location, size and window state.
        ''' </summary>
        Private ReadOnly FormStateManager As New FormStateManager(
                Function() My.Settings.CollectionFormLocation,
                Sub(Value) My.Settings.CollectionFormLocation = Value,
                Function() My.Settings.CollectionFormSize,
                Sub(Value) My.Settings.CollectionFormSize = Value,
                Function() My.Settings.CollectionFormState,
                Sub(Value) My.Settings.CollectionFormState = Value)

        ''' <summary>
        ''' Set by ShowDialog before any subclass hook runs, so GetModel, GetViewModel and
        ''' GetToolBar can read it.
        ''' </summary>
        Protected Source As TSource

        Protected MustOverride ReadOnly Property Text As String
        Protected MustOverride ReadOnly Property ViewName As String

        Protected MustOverride Function GetCollectionForm() As CollectionForm(Of TViewModel)
        Protected MustOverride Function GetModel() As ICollection(Of TModel)
        Protected MustOverride Function GetViewModel(ByVal Model As TModel) As TViewModel

        Public Sub New(ByVal DB As Context)
            Me.DB = DB
            Mapper = New ViewModelMapper(Of TModel, TViewModel)()
        End Sub

        Public Function ShowDialog(ByVal Source As TSource) As DialogResult Implements IFormController(Of DialogResult, TSource).ShowDialog
            Me.Source = Source

            GetModel()

            Dim ViewModel = New ViewModels.CollectionViewModel(Of TViewModel) With {
                    .Text = Text,
                    .ViewName = ViewName,
                    .ToolBar = GetToolBar()
                }

            Dim PreviousForm = Form
            ' Assigning the WithEvents field wires the Handles clauses first, so on Load
            ' RefreshView fills the grid before Form_Load restores the placement.
            Form = GetCollectionForm()

            AddHandler Form.FormClosed, AddressOf Me.Form_FormClosed
            AddHandler Form.Load, AddressOf Me.Form_Load

            Form.ViewModel = ViewModel
            ' The earlier form is disposed only now that the toolbar, shared by every form of this
            ' controller, has moved to the new one.
            If PreviousForm IsNot Nothing AndAlso PreviousForm IsNot Form Then
                PreviousForm.Dispose()
            End If

            Return Form.ShowDialog()
        End Function

        Protected Overridable Function GetToolBar() As ToolStrip
            Return Nothing
        End Function

        ''' <summary>
        ''' Translates the grid's current row back to its entity through the pairs registered during
        ''' RefreshView.
        ''' </summary>
        Protected Function GetSelectedEntity() As TModel
            Dim row As TViewModel = Form.GetSelectedRow()
            Return Mapper.GetModel(row)
        End Function

        Protected Function GetSelectedEntities() As IEnumerable(Of TModel)
            ' The Select is deferred, so the Mapper lookups happen only when the caller enumerates
            ' the result.
            Return Form.GetSelectedRows().Select(Function(x) Mapper.GetModel(x))
        End Function

        ''' <summary>
        ''' Rebuilds every row from a fresh GetModel call, so call it after the underlying
        ''' collection changes; subclasses may override it to refresh more.
        ''' </summary>
        Protected Overridable Sub RefreshView() Handles Form.Load
            Form.RefreshView(GetViewModel())
        End Sub

        Protected Sub SelectEntity(ByVal Entity As TModel)
            Dim row = Mapper.GetViewModel(Entity)
            Form.SelectRow(row)
        End Sub

        ''' <summary>
        ''' Pairs each entity with its newly built view model in Mapper before adding it to the
        ''' list; an empty collection yields an empty grid.
        ''' </summary>
        Private Function GetViewModel() As IList
            Dim model As List(Of TViewModel) = New List(Of TViewModel)()

            For Each Item In GetModel()
                Dim viewModel As TViewModel = GetViewModel(Item)
                Mapper.SetViewModel(Item, viewModel)
                model.Add(viewModel)
            Next

            Return model
        End Function

        Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
            FormStateManager.SaveFormState(CType(sender, System.Windows.Forms.Form))
        End Sub

        Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs)
            FormStateManager.LoadFormState(CType(sender, System.Windows.Forms.Form))
        End Sub

        Private Sub Form_RowDoubleClicked(ByVal Sender As CollectionForm(Of TViewModel), ByVal Row As TViewModel) Handles Form.RowDoubleClicked
            RaiseEvent EntityDoubleClicked(Mapper.GetModel(Row))
        End Sub

        Private Sub Form_RowSelected(ByVal Sender As CollectionForm(Of TViewModel), ByVal Row As TViewModel) Handles Form.RowSelected
            Dim model = Mapper.GetModel(Row)

            If model Is Nothing Then
                Return
            End If

            RaiseEvent EntitySelected(model)
        End Sub
    End Class
End Namespace
