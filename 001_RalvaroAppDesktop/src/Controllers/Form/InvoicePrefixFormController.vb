' Edits an invoice prefix: its id, invoice type and enabled flag. GetViewModel copies the entity
' into a view model, lets the id be edited only while the entity is new or detached, and lists
' every InvoiceType value with its display text. SaveViewModel writes the three edited fields back
' to the entity.
Imports Ralvaro.App.Desktop.Adapters
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Model
Imports System.Data.Entity

Namespace Controllers.Form
    Friend Class InvoicePrefixFormController
        Inherits FormController(Of Ralvaro.Model.InvoicePrefix, InvoicePrefixViewModel)

        Private InvoiceTypeAdapter As New InvoiceTypeViewModelAdapter()

        Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
            MyBase.New(DB)
        End Sub


        Protected Overrides Function CreateForm() As IForm(Of InvoicePrefixViewModel)
            Return New InvoicePrefixForm()
        End Function

        Protected Overrides Function GetViewModel(ByVal Model As InvoicePrefix) As InvoicePrefixViewModel
            Return New InvoicePrefixViewModel With {
                .Id = Model.Id,
                .IdEnabled = GetViewModelIdEnabled(Model),
                .Type = Model.Type,
                .Enabled = Model.Enabled,
                .TypeList = GetViewModelTypeList()
            }
        End Function

        ''' <summary>
        ''' Copies back only the editable fields; IdEnabled and TypeList are display data and are
        ''' not read here.
        ''' </summary>
        Protected Overrides Sub SaveViewModel(ByVal ViewModel As InvoicePrefixViewModel, ByVal Model As InvoicePrefix)
            With ViewModel
                Model.Id = .Id
                Model.Type = .Type
                Model.Enabled = .Enabled
            End With
        End Sub

        ''' <summary>
        ''' Asks the context's change tracker for the entry state, so a prefix that is Unchanged,
        ''' Modified or Deleted gets a read-only id.
        ''' </summary>
        Private Function GetViewModelIdEnabled(Model As InvoicePrefix) As Boolean
            Return {EntityState.Added, EntityState.Detached}.Contains(DB.Entry(Model).State)
        End Function

        ''' <summary>
        ''' Built from Enum.GetValues, so each InvoiceType value appears in declaration order,
        ''' labelled through InvoiceTypeAdapter.
        ''' </summary>
        Private Function GetViewModelTypeList() As IList(Of KeyValuePair(Of InvoiceType, String))
            Dim Result = New List(Of KeyValuePair(Of InvoiceType, String))()
            For Each Item As InvoiceType In [Enum].GetValues(GetType(InvoiceType))
                Result.Add(
                    New KeyValuePair(Of InvoiceType, String)(
                        Item,
                        InvoiceTypeAdapter.GetViewModel(Item)))
            Next
            Return Result
        End Function
    End Class
End Namespace
