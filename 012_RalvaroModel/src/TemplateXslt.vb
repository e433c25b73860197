' Maps the template_xslt table to a Template subtype with no members of its own.
Imports System.ComponentModel.DataAnnotations.Schema

<Table("template_xslt")>
Public Class TemplateXslt
    Inherits Template

End Class
