' Base for collection controllers that edit the items related to one source entity. It fixes the
' dialog to a modify form, while subclasses supply the view name, toolbar, rows and model.
Imports Ralvaro.Platform.Database

Namespace Controllers.Form.Collection
    Friend MustInherit Class InterimCollectionFormController(Of TEntity, TModel As Class, TViewModel As Class)
        Inherits CollectionFormController(Of TEntity, TModel, TViewModel)

        Public Sub New(ByVal DB As Context)
            MyBase.New(DB)
        End Sub

        ''' <summary>
        ''' Each call returns a new form instance.
        ''' </summary>
        Protected Overrides Function GetCollectionForm() As Forms.CollectionForm(Of TViewModel)
            Return New Forms.CollectionModifyForm(Of TViewModel)
        End Function

    End Class
End Namespace
