' Abstract base for controllers that list the Payment entities of a source type. It fixes the view
' name, the toolbar, and how each Payment becomes a PaymentRowViewModel through one shared
' adapter. After each base refresh, it disables edit and remove when the model holds no payments.
Namespace Controllers.Form.Collection.Interim

    Friend MustInherit Class PaymentCollectionFormController(Of TSource)
        Inherits InterimCollectionFormController(Of TSource, Ralvaro.Platform.Database.Payment, ViewModels.PaymentRowViewModel)

        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "order_payment"
            End Get
        End Property

        Private PaymentRowAdapter As New Adapters.PaymentRowViewModelAdapter

        ''' <summary>
        ''' WithEvents lets derived controllers attach handlers with Handles clauses, and GetToolBar
        ''' returns this same instance to the base class.
        ''' </summary>
        Protected WithEvents ToolBar As New Forms.Collection.PaymentToolBar

        Public Sub New(DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
        End Sub

        Protected Overrides Function GetToolBar() As ToolStrip
            Return ToolBar
        End Function

        Protected Overrides Function GetViewModel(Model As Ralvaro.Platform.Database.Payment) As ViewModels.PaymentRowViewModel
            Return PaymentRowAdapter.GetViewModel(Model, DB)
        End Function

        Protected Overrides Sub RefreshView()
            MyBase.RefreshView()
            Dim Model = GetModel()
            ToolBar.EditButton.Enabled = Model.Any
            ToolBar.RemoveButton.Enabled = Model.Any
        End Sub

    End Class

End Namespace
