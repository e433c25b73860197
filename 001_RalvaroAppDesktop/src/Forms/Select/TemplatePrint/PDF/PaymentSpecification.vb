' Lists enabled document templates scoped to eet_payment from the context passed to the base
' specification.
Imports Ralvaro.Model

Namespace Forms.Select.TemplatePrint.PDF
Friend Class PaymentSpecification
    Inherits TemplatePrintSpecification

    Public Sub New(ByVal DB As Context)
        MyBase.New(DB)
    End Sub

    Public Overrides Function GetResult() As IList
        ' Templates below version 2 are left out, and ToList runs the query immediately.
        Return _DB.DocumentTemplate.Where(Function(x) x.Enabled And _
                                          x.Scope = "eet_payment" And _
                                          x.Version >= 2).ToList()
    End Function
End Class
End Namespace
