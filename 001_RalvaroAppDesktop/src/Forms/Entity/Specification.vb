' Abstract description of a related-records grid: its title, view name, toolbar and bound data. It
' is built from a database context and an owning entity, both held read-only for the subclass
' overrides.
Namespace Forms.Entity
    MustInherit Class Specification
        Public MustOverride ReadOnly Property Title As String
        Public MustOverride ReadOnly Property ViewName As String

        Public MustOverride Function GetToolbar(Grid As BasicGridView) As Toolbar
        Public MustOverride Function GetDatasource() As Object

        Public ReadOnly Property Database As Ralvaro.Platform.Database.Context
        Public ReadOnly Property Entity As Object
        Sub New(Database As Ralvaro.Platform.Database.Context, Entity As Object)
            Me._Database = Database
            Me._Entity = Entity
        End Sub
    End Class
End Namespace
