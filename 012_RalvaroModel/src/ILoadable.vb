''' <summary>
''' Lets an implementer load from an entity, described by a type name, through a Context.
''' </summary>
Public Interface ILoadable
    Sub Load(EntityType As String, Entity As Object, DB As Context)
End Interface
