' Shows a dialog over the given sequence of models and returns a single TModel.
Namespace Controllers

    Friend Interface ISelectionFormController(Of TModel)

        Function ShowDialog(ByVal Model As IEnumerable(Of TModel)) As TModel

    End Interface

End Namespace
