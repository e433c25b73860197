' Abstract pairing of a data context with an untyped query.
Namespace Forms.Setting.Specification
Friend MustInherit Class Specification

    Public MustOverride ReadOnly Property DB As RalvaroContext

    Public MustOverride ReadOnly Property Query As IQueryable(Of Object)

End Class
End Namespace
