' Base class for editing one related row of an entity shown in a form. Modify first writes the
' form's view model back into the entity. It then opens the subclass's dialog on the related model
' mapped from the row. On OK it rebuilds the view model from the entity, so edits made in the form
' and in the dialog both reach the screen.
Imports Ralvaro.App.Desktop.Forms
Imports WinFormToolkit

Namespace Controllers

    Friend MustInherit Class RelatedEntityModifyController(Of TModel, TViewModel, TRelatedModel, TRelatedRowViewModel)

        Protected ReadOnly DB As Ralvaro.Platform.Database.Context
        Protected ReadOnly ModelMapping As IDictionary(Of TRelatedRowViewModel, TRelatedModel)

        Protected ReadOnly GetViewModel As Func(Of TModel, TViewModel)
        Protected ReadOnly SaveViewModel As Action(Of TViewModel, TModel)

        Protected MustOverride Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As IFormController(Of DialogResult, TRelatedModel)

        Public Sub New(DB As Ralvaro.Platform.Database.Context, ModelMapping As IDictionary(Of TRelatedRowViewModel, TRelatedModel), GetViewModel As Func(Of TModel, TViewModel), SaveViewModel As Action(Of TViewModel, TModel))

            Me.DB = DB
            Me.ModelMapping = ModelMapping
            Me.GetViewModel = GetViewModel
            Me.SaveViewModel = SaveViewModel

        End Sub

        Public Sub Modify(Form As Forms.IForm(Of TViewModel), Model As TModel, Row As TRelatedRowViewModel)

            Me.SaveViewModel.Invoke(Form.ViewModel, Model)

            Dim Controller = Me.ResolveFormController(Me.DB)
            ' The row must be a key in ModelMapping. A missing row throws KeyNotFoundException,
            ' after the view model has already been written into the entity.
            Dim RelatedModel = Me.ModelMapping(Row)

            If Controller.ShowDialog(RelatedModel) = DialogResult.OK Then

                Form.ViewModel = Me.GetViewModel.Invoke(Model)

            End If

        End Sub

        ''' <summary>
        ''' Empty hook, and Modify never calls it.
        ''' </summary>
        Protected Overridable Sub AfterSave(ViewModel As TViewModel, RelatedModel As TRelatedModel)

        End Sub

    End Class

End Namespace
