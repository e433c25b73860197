' CSV template subtype that adds only a Header flag, stored in template_csv.
Imports System.ComponentModel.DataAnnotations.Schema

<TableAttribute("template_csv")>
Public Class TemplateCsv
    Inherits Template

    Public Property Header As Boolean

End Class
