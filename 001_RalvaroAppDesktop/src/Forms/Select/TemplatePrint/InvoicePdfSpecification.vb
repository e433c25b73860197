Imports Ralvaro.Model
Imports Context = Ralvaro.Model.Context
Imports Ralvaro.Platform.Database

Namespace Forms.Select.TemplatePrint
''' <summary>
''' PDF templates of the invoice scope, one class per invoice type: the plain invoice has no
''' InvoiceType, the others name theirs.
''' PDF is composed from version 2 templates only.
''' </summary>
Friend Class InvoicePdfSpecification
    Inherits TemplatePrintSpecification

    ''' <summary>
    ''' Hands DB to the base class, whose _DB is the source that GetResult queries.
    ''' </summary>
    Public Sub New(ByVal DB As Context)
        MyBase.New(DB)
    End Sub

    ''' <summary>
    ''' Lists enabled invoice-scope templates with no InvoiceType and a Version of 2 or more. A
    ''' version 1 template of the same kind appears in InvoiceSpecification but not here. ToList
    ''' runs the query at once and returns the rows as an untyped IList.
    ''' </summary>
    Public Overrides Function GetResult() As IList
        Return _DB.DocumentTemplate.Where(Function(x) x.Enabled And _
                                          x.Scope = "invoice" And _
                                          x.InvoiceType Is Nothing And _
                                          x.Version >= 2).ToList()
    End Function
End Class

''' <summary>
''' Same filter as InvoicePdfSpecification, but InvoiceType must be Proforma instead of empty.
''' </summary>
Friend Class InvoicePdfProformaSpecification
    Inherits TemplatePrintSpecification

    Public Sub New(ByVal DB As Context)
        MyBase.New(DB)
    End Sub

    Public Overrides Function GetResult() As IList
        Return _DB.DocumentTemplate.Where(Function(x) x.Enabled And _
                                          x.Scope = "invoice" And _
                                          x.InvoiceType = DocumentTemplateInvoiceType.Proforma And _
                                          x.Version >= 2).ToList()
    End Function
End Class

''' <summary>
''' Tax invoices: InvoiceType Tax, enabled, invoice scope and Version 2 or higher.
''' </summary>
Friend Class InvoicePdfTaxSpecification
    Inherits TemplatePrintSpecification

    Public Sub New(ByVal DB As Context)
        MyBase.New(DB)
    End Sub

    Public Overrides Function GetResult() As IList
        Return _DB.DocumentTemplate.Where(Function(x) x.Enabled And _
                                          x.Scope = "invoice" And _
                                          x.InvoiceType = DocumentTemplateInvoiceType.Tax And _
                                          x.Version >= 2).ToList()
    End Function
End Class

''' <summary>
''' Credit templates under the same enabled, scope and version rules as the other PDF classes.
''' </summary>
Friend Class InvoicePdfCreditSpecification
    Inherits TemplatePrintSpecification

    Public Sub New(ByVal DB As Context)
        MyBase.New(DB)
    End Sub

    Public Overrides Function GetResult() As IList
        Return _DB.DocumentTemplate.Where(Function(x) x.Enabled And _
                                          x.Scope = "invoice" And _
                                          x.InvoiceType = DocumentTemplateInvoiceType.Credit And _
                                          x.Version >= 2).ToList()
    End Function
End Class
End Namespace
