' Drives the edit form for an assembly entity and its list of component products. The controller
' builds a view model from the inherited Model and wires the form's add, edit, remove and title
' events to handlers here. Those handlers change Model and then rebuild the whole view model with
' GetViewModel. ProductViewModelMapper links each row view model back to its AssemblyProduct: rows
' are registered while the view model is built, and the edit and remove handlers look their entity
' up through it. Editing a single component row is handed to AssemblyProductFormController.
Imports WinFormToolkit

Namespace Controllers.Form

    Friend Class AssemblyFormController
        Inherits FormController(Of Ralvaro.Platform.Database.Assembly, ViewModels.AssemblyViewModel)

        Private ReadOnly ProductFormController As AssemblyProductFormController
        Private ReadOnly ProductViewModelMapper As ViewModelMapper(Of Ralvaro.Platform.Database.AssemblyProduct, ViewModels.Assembly.ProductRowViewModel)

        ''' <summary>
        ''' These three overrides back the window location, size and state with the AssemblyForm*
        ''' user settings entries.
        ''' </summary>
        Protected Overrides Property FormLocation As Point
            Get
                Return My.Settings.AssemblyFormLocation
            End Get
            Set(value As Point)
                My.Settings.AssemblyFormLocation = value
            End Set
        End Property

        Protected Overrides Property FormSize As Size
            Get
                Return My.Settings.AssemblyFormSize
            End Get
            Set(value As Size)
                My.Settings.AssemblyFormSize = value
            End Set
        End Property

        Protected Overrides Property FormWindowState As FormWindowState
            Get
                Return My.Settings.AssemblyFormState
            End Get
            Set(value As FormWindowState)
                My.Settings.AssemblyFormState = value
            End Set
        End Property

        Public Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
            ProductViewModelMapper = New ViewModelMapper(Of Ralvaro.Platform.Database.AssemblyProduct, ViewModels.Assembly.ProductRowViewModel)
            ' The row editor gets the same DB context, so the AssemblyProduct entities it edits
            ' belong to this form's context.
            ProductFormController = New AssemblyProductFormController(DB)
            ProductViewModelMapper = New ViewModelMapper(Of Ralvaro.Platform.Database.AssemblyProduct, ViewModels.Assembly.ProductRowViewModel)
        End Sub

        ''' <summary>
        ''' The form only raises requests. Each one is handled here against Model, and the form is
        ''' refreshed by assigning a new view model.
        ''' </summary>
        Protected Overrides Function CreateForm() As Forms.IForm(Of ViewModels.AssemblyViewModel)
            Dim Form = New Forms.AssemblyForm
            AddHandler Form.TitleChanged, AddressOf Form_TitleChanged
            AddHandler Form.AddRequest, AddressOf Form_AddRequest
            AddHandler Form.EditRequest, AddressOf Form_EditRequest
            AddHandler Form.RemoveRequest, AddressOf Form_RemoveRequest
            Return Form
        End Function

        ''' <summary>
        ''' Text depends on whether the entity is saved. Id 12 gives "Výrobek 12", while an unsaved
        ''' entity with Id 0 gives "Nový výrobek".
        ''' </summary>
        Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.Assembly) As ViewModels.AssemblyViewModel
            Dim ViewModel As New ViewModels.AssemblyViewModel With {
                .Title = Model.Title,
                .Text = If(Model.Id > 0, $"Výrobek {Model.Id}", $"Nový výrobek")
            }
            PopulateUnits(Model.AssemblyProduct, ViewModel.Products)
            Return ViewModel
        End Function

        ''' <summary>
        ''' Every AssemblyProduct becomes one row holding its product title and quantity. Each row
        ''' is registered in the mapper, which lets later row events resolve back to the entity.
        ''' </summary>
        Private Sub PopulateUnits(Model As ICollection(Of Ralvaro.Platform.Database.AssemblyProduct), ViewModel As ICollection(Of ViewModels.Assembly.ProductRowViewModel))
            For Each Product In Model
                Dim Child As New ViewModels.Assembly.ProductRowViewModel
                Child.Title = Product.Product.GetTitle
                Child.Quantity = Product.Quantity
                ProductViewModelMapper.SetViewModel(Product, Child)
                ViewModel.Add(Child)
            Next
        End Sub

        ''' <summary>
        ''' The title is written straight into Model without a rebuild, because the form already
        ''' shows the typed value.
        ''' </summary>
        Private Sub Form_TitleChanged(Sender As Forms.AssemblyForm, Value As String)
            Model.Title = Value
        End Sub

        Private Sub Form_AddRequest(Sender As Forms.AssemblyForm)
            Dim Product As Ralvaro.Platform.Database.Product = New Forms.SelectForm("product", DB, Nothing).GetSelectedEntity(Of Ralvaro.Platform.Database.Product)
            ' A Nothing result from SelectForm means nothing was picked, so the handler stops
            ' without changes.
            If Product Is Nothing Then Return
            ' Duplicates are detected by reference identity of the Product entity. Picking a
            ' product that is already a component shows an error and adds nothing.
            If Model.AssemblyProduct.Any(Function(x) x.Product Is Product) Then
                MessageBox.Show("Zvolené zboží je již součástí výrobku.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            Else
                Dim Unit As Ralvaro.Platform.Database.AssemblyProduct = DB.AssemblyProduct.Create()
                ' The product is set before the row dialog opens, so the dialog edits a unit that
                ' already has its product.
                Unit.Product = Product
                If ProductFormController.ShowDialog(Unit) = DialogResult.OK Then
                    ' The unit joins the collection only on OK. On any other result it is never
                    ' added to Model.
                    Model.AssemblyProduct.Add(Unit)
                    Sender.ViewModel = GetViewModel(Model)
                    ' The rebuild creates fresh row objects, so the new unit's row is found again
                    ' through the mapper in order to select it.
                    Sender.ViewModel.SelectedProduct = ProductViewModelMapper.GetViewModel(Unit)
                End If
            End If
        End Sub

        Private Sub Form_EditRequest(Sender As Forms.AssemblyForm, ProductViewModel As ViewModels.Assembly.ProductRowViewModel)
            Dim Unit = ProductViewModelMapper.GetModel(ProductViewModel)
            If ProductFormController.ShowDialog(Unit) = DialogResult.OK Then
                ' The view model is rebuilt even though the collection has not changed, so that
                ' the edited quantity is shown. The edited row is then selected again.
                Sender.ViewModel = GetViewModel(Model)
                Sender.ViewModel.SelectedProduct = ProductViewModelMapper.GetViewModel(Unit)
            End If
        End Sub

        Private Sub Form_RemoveRequest(Sender As Forms.AssemblyForm, ProductViewModel As ViewModels.Assembly.ProductRowViewModel)
            Dim Unit = ProductViewModelMapper.GetModel(ProductViewModel)
            ' Removal is delegated to Common.RemoveRelatedEntity. No selection is restored
            ' afterwards because the row no longer exists.
            Common.RemoveRelatedEntity("assembly", "assembly_product", Model, Unit, DB)
            Sender.ViewModel = GetViewModel(Model)
        End Sub

    End Class

End Namespace
