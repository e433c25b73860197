' Shows a modal dialog whose events fill one Model instance with an account, a category and a
' price instruction. On OK it returns that Model; on any other result it returns Nothing. Choosing
' a category opens a nested selection dialog, and the chosen category's full path is written back
' to the form. Model lives as long as the controller, so choices carry over between calls.
Imports System.ComponentModel
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Platform.Database

Namespace Controllers.Form
    Public Class ModifyFormController
        Implements WinFormToolkit.IFormController(Of IntegrationAukroOfferModificationInstruction), IDisposable

        ''' <summary>
        ''' This same instance is returned on OK and is changed by form events even when the dialog
        ''' is cancelled.
        ''' </summary>
        Public ReadOnly Property Model As IntegrationAukroOfferModificationInstruction = New IntegrationAukroOfferModificationInstruction
        Public ReadOnly Property DB As Context

        Public Sub New(DB As Context)
            Me.DB = DB
        End Sub

        Public Overloads Function ShowDialog() As IntegrationAukroOfferModificationInstruction Implements WinFormToolkit.IFormController(Of IntegrationAukroOfferModificationInstruction).ShowDialog
            Using Session As New ModifyForm
                ' The account list is read again from the database each time the dialog opens.
                Session.AccountCollection = DB.IntegrationAukroAccount.ToList
                AddHandler Session.CategoryClicked, AddressOf Form_CategoryClicked
                AddHandler Session.CategoryChecked, AddressOf Form_CategoryChecked
                AddHandler Session.AccountChanged, AddressOf Form_AccountChanged
                AddHandler Session.PriceChanged, AddressOf Form_PriceChanged

                If Session.ShowDialog() = DialogResult.OK Then
                    Return Model
                End If

            End Using

            Return Nothing
        End Function

        ''' <summary>
        ''' Checking the box opens the picker, and a cancelled picker leaves the category as it was.
        ''' Unchecking clears the category.
        ''' </summary>
        Private Sub Form_CategoryChecked(Sender As ModifyForm, Checked As Boolean)

            If Checked Then
                Form_CategoryClicked(Sender)
            Else
                Model.Category = Nothing
            End If

        End Sub

        Private Sub Form_PriceChanged(Sender As ModifyForm, Instruction As IntegrationAukroOfferPriceModificationInstruction)
            Me.Model.Price = Instruction
        End Sub

        Private Sub Form_AccountChanged(Sender As ModifyForm, Account As IntegrationAukroAccount)
            Model.Account = Account
        End Sub

        Private Sub Form_CategoryClicked(Sender As ModifyForm)

            ' The current category is preselected. Model and the form label change only when the
            ' picker returns OK.
            Using Controller As IntegrationAukroCategorySelectionFormController = New IntegrationAukroCategorySelectionFormController(DB)
                Dim CategoryForm As IntegrationAukroCategoryFormModel = New IntegrationAukroCategoryFormModel With {
                    .SelectedCategory = Model.Category
                }

                If Controller.ShowDialog(CategoryForm) = DialogResult.OK Then
                    Me.Model.Category = CategoryForm.SelectedCategory
                    Sender.Category = GetCategoryPath(Me.Model.Category)
                End If

            End Using

        End Sub

        ''' <summary>
        ''' Walks up the Parent links recursively, joining names with " &gt; ". For example, Phones
        ''' under Electronics under a root with no parent gives "Electronics &gt; Phones". Nothing
        ''' gives an empty string.
        ''' </summary>
        Private Function GetCategoryPath(Category As IntegrationAukroCategory) As String

            If Category IsNot Nothing Then
                Dim Result As String = GetCategoryPath(Category.Parent)

                If Result = String.Empty Then
                    Return Category.Name
                Else
                    Return Result & " > " & Category.Name
                End If

            Else
                Return String.Empty
            End If

        End Function

        ''' <summary>
        ''' Releases nothing; the form is disposed by the Using block in ShowDialog.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class
End Namespace
