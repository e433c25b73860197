Imports Ralvaro.Model

Namespace Forms.Select
''' <summary>
''' Excel export templates: the plain template rows (not CSV, e-mail or XSLT templates) of the
''' order and order item views, whose content lists the sheet's columns.
''' </summary>
Friend Class ExcelTemplateSpecification
    Inherits Specification
    Public Sub New(DB As Model.Context)
        MyBase.New(DB)
    End Sub
    Public Overrides ReadOnly Property Title As String
        Get
            Return "Výběr šablony pro export do Excelu"
        End Get
    End Property
    Public Overrides ReadOnly Property Display As String
        Get
            Return "Title"
        End Get
    End Property
    Public Overrides ReadOnly Property Setting As String
        Get
            Return "sell"
        End Get
    End Property

    Public Overrides Function GetResult() As IList
        Return _DB.Template.Where(Function(x) (x.Scope = "sell" Or x.Scope = "sell_item") And
                                      Not TypeOf x Is TemplateCsv And Not TypeOf x Is TemplateEmail And Not TypeOf x Is TemplateXslt) _
            .OrderBy(Function(x) x.Title).ToList
    End Function
End Class
End Namespace
