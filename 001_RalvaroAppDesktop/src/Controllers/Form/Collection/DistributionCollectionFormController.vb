' Base for dialogs that show a source sequence of entities and let the user confirm before working
' with a collection supplied by the caller. Show stores that collection and then opens the dialog,
' and GetModel hands the stored collection back. The create form's confirm request is routed to
' Form_ConfirmRequest, which closes the dialog with OK.
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Platform.Database

Namespace Controllers.Form.Collection
    Friend MustInherit Class DistributionCollectionFormController(Of TEntity, TModel As Class, TViewModel As Class)
        Inherits CollectionFormController(Of IEnumerable(Of TEntity), TModel, TViewModel)

        Protected Collection As ICollection(Of TModel)

        Public Sub New(ByVal DB As Context)
            MyBase.New(DB)
        End Sub

        ''' <summary>
        ''' Stores the target collection before opening the dialog because GetModel returns this
        ''' field. Calling ShowDialog directly leaves it Nothing, or still holding the collection
        ''' from an earlier call.
        ''' </summary>
        Public Function Show(ByVal Source As IEnumerable(Of TEntity), ByVal Collection As ICollection(Of TModel)) As DialogResult
            Me.Collection = Collection

            Return ShowDialog(Source)
        End Function

        Protected Overrides Function GetCollectionForm() As Forms.CollectionForm(Of TViewModel)
            Dim Result As New CollectionCreateForm(Of TViewModel)

            AddHandler Result.ConfirmRequest, AddressOf Form_ConfirmRequest

            Return Result
        End Function

        Protected Overrides Function GetModel() As ICollection(Of TModel)
            Return Collection
        End Function

        ''' <summary>
        ''' Setting DialogResult on a modal WinForms form closes it. Overrides can run checks first
        ''' and decide whether to close.
        ''' </summary>
        Protected Overridable Sub Form_ConfirmRequest(sender As CollectionCreateForm(Of TViewModel), e As EventArgs)
            sender.DialogResult = DialogResult.OK
        End Sub

    End Class
End Namespace
