Imports Ralvaro.Model
Imports Context = Ralvaro.Model.Context
Imports Ralvaro.Platform.Database

Namespace Forms.Select.TemplatePrint
''' <summary>
''' Print templates of the invoice scope, one class per invoice type: the plain invoice has no
''' InvoiceType, the others name theirs.
''' </summary>
Friend Class InvoiceSpecification
    Inherits TemplatePrintSpecification

    ''' <summary>
    ''' Same base as the PDF classes; only the query differs.
    ''' </summary>
    Public Sub New(ByVal DB As Context)
        MyBase.New(DB)
    End Sub

    ''' <summary>
    ''' Like InvoicePdfSpecification but without the Version check, so templates of every version
    ''' are listed. The plain invoice is the one whose InvoiceType is empty.
    ''' </summary>
    Public Overrides Function GetResult() As IList
        Return _DB.DocumentTemplate.Where(Function(x) x.Enabled And _
                                          x.Scope = "invoice" And _
                                          x.InvoiceType Is Nothing).ToList()
    End Function
End Class

''' <summary>
''' Proforma templates of any version that are enabled and in the invoice scope.
''' </summary>
Friend Class InvoiceProformaSpecification
    Inherits TemplatePrintSpecification

    Public Sub New(ByVal DB As Context)
        MyBase.New(DB)
    End Sub

    Public Overrides Function GetResult() As IList
        Return _DB.DocumentTemplate.Where(Function(x) x.Enabled And _
                                          x.Scope = "invoice" And _
                                          x.InvoiceType = DocumentTemplateInvoiceType.Proforma).ToList()
    End Function
End Class

''' <summary>
''' Tax-invoice templates of any version.
''' </summary>
Friend Class InvoiceTaxSpecification
    Inherits TemplatePrintSpecification

    Public Sub New(ByVal DB As Context)
        MyBase.New(DB)
    End Sub

    Public Overrides Function GetResult() As IList
        Return _DB.DocumentTemplate.Where(Function(x) x.Enabled And _
                                          x.Scope = "invoice" And _
                                          x.InvoiceType = DocumentTemplateInvoiceType.Tax).ToList()
    End Function
End Class

''' <summary>
''' Credit templates of any version. The four classes differ only in the InvoiceType they compare
''' with.
''' </summary>
Friend Class InvoiceCreditSpecification
    Inherits TemplatePrintSpecification

    Public Sub New(ByVal DB As Context)
        MyBase.New(DB)
    End Sub

    Public Overrides Function GetResult() As IList
        Return _DB.DocumentTemplate.Where(Function(x) x.Enabled And _
                                          x.Scope = "invoice" And _
                                          x.InvoiceType = DocumentTemplateInvoiceType.Credit).ToList()
    End Function
End Class
End Namespace
