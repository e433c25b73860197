' Lists enabled parcel-scoped document templates from the context passed to the base
' specification.
Imports Ralvaro.Model

Namespace Forms.Select
Friend Class ParcelDocumentTemplateSpecification
    Inherits TemplatePrintSpecification

    Public Sub New(ByVal DB As Context)
        MyBase.New(DB)
    End Sub

    Public Overrides Function GetResult() As IList
        ' ToList runs the query immediately and returns a fixed list.
        Return _DB.DocumentTemplate.Where(Function(x) x.Enabled And _
                                          x.Scope = "parcel").ToList()
    End Function
End Class
End Namespace
