' Removes entities after a yes/no confirmation. The question asks whether the marked items should
' be removed. For each selected entity, BeforeEntityRemove runs, then the entity is removed from
' the context set (and from the caller's collection in the second overload), then
' AfterEntityRemove runs. RefreshRequest is raised once at the end. The class is not abstract, so
' it can be used directly with empty hooks.
Namespace Controllers.Collection
Friend Class EntityRemoveHandler(Of TModel As Class)

    Public Event RefreshRequest()

    Protected ReadOnly DB As Ralvaro.Model.Context

    Public Sub New(DB As Ralvaro.Model.Context)
        Me.DB = DB
    End Sub

    Public Sub Remove(SelectedCollection As IEnumerable(Of TModel))
        ' Answering No removes nothing and raises no event.
        If MessageBox.Show("Přejete si označené položky odstranit?", "Potvrzení", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes Then
            For Each Entity As TModel In SelectedCollection
                ' Runs while the entity is still in the set, so the hook can still reach its
                ' related data.
                Me.BeforeEntityRemove(Entity)
                Me.DB.Set(Of TModel).Remove(Entity)
                Me.AfterEntityRemove(Entity)
            Next
            ' Raised once after the whole loop, even when SelectedCollection is empty.
            RaiseEvent RefreshRequest()
        End If
    End Sub

    Public Sub Remove(Collection As ICollection(Of TModel), SelectedCollection As IEnumerable(Of TModel))
        If MessageBox.Show("Přejete si označené položky odstranit?", "Potvrzení", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbYes Then
            For Each Entity As TModel In SelectedCollection
                Me.BeforeEntityRemove(Entity)
                ' Removes the entity from the caller's collection before removing it from the set.
                ' The hooks wrap both removals as in the overload above.
                Collection.Remove(Entity)
                Me.DB.Set(Of TModel).Remove(Entity)
                Me.AfterEntityRemove(Entity)
            Next
            RaiseEvent RefreshRequest()
        End If
    End Sub

    Protected Overridable Sub AfterEntityRemove(Entity As TModel)
    End Sub

    Protected Overridable Sub BeforeEntityRemove(Entity As TModel)
    End Sub

End Class
End Namespace
