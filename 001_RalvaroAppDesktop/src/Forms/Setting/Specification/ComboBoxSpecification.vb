' Ties a combo box to a context, a query and a setting key.
Namespace Forms.Setting.Specification
Friend Class ComboBoxSpecification
    Inherits Specification

    Public ReadOnly Property Control As ComboBox

    Public Overrides ReadOnly Property DB As RalvaroContext

    Public ReadOnly Property Setting As String

    Public Overrides ReadOnly Property Query As System.Linq.IQueryable(Of Object)

    ''' <summary>
    ''' All values are fixed at construction through the auto-property backing fields.
    ''' </summary>
    Public Sub New(Control As ComboBox, DB As RalvaroContext, Query As IQueryable(Of Object), Setting As String)
        Me._Control = Control
        Me._DB = DB
        Me._Query = Query
        Me._Setting = Setting
    End Sub
End Class
End Namespace
