' Base for adding new entities behind a dialog. A subclass chooses the dialog through
' ResolveFormController, and Add shows it with the unsaved entity. Only on OK is the entity added
' to its context set, and in the second overload to the given collection too, followed by
' RefreshRequest and then SelectRequest. Any other dialog result goes to AfterCancel.
Imports WinFormToolkit

Namespace Controllers.Collection
Friend MustInherit Class EntityAddHandler(Of TModel As Class)

    Public Event RefreshRequest()
    Public Event SelectRequest(Entity As TModel)

    Protected ReadOnly DB As Ralvaro.Platform.Database.Context

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        Me.DB = DB
    End Sub

    Protected Sub Add(Entity As TModel)
        ' Any result other than DialogResult.OK, such as Cancel or closing the dialog, counts as a
        ' cancel.
        If Me.ResolveFormController(Entity).ShowDialog(Entity) = DialogResult.OK Then
            Me.DB.Set(Of TModel)().Add(Entity)
            RaiseEvent RefreshRequest()
            ' Raised after RefreshRequest so that listeners can select the entity in the already
            ' refreshed view.
            RaiseEvent SelectRequest(Entity)
        Else
            Me.AfterCancel(Entity, Me.DB)
        End If
    End Sub

    Protected Sub Add(Collection As ICollection(Of TModel), Entity As TModel)
        If Me.ResolveFormController(Entity).ShowDialog(Entity) = DialogResult.OK Then
            Collection.Add(Entity)
            Me.DB.Set(Of TModel)().Add(Entity)
            RaiseEvent RefreshRequest()
            RaiseEvent SelectRequest(Entity)
        Else
            Me.AfterCancel(Entity, Me.DB)
        End If
    End Sub

    Protected MustOverride Function ResolveFormController(Entity As TModel) As IFormController(Of DialogResult, TModel)

    ''' <summary>
    ''' By default does nothing, because a cancelled entity was never added to the set. Subclasses
    ''' override it when they need to clean up.
    ''' </summary>
    Protected Overridable Sub AfterCancel(Entity As TModel, DB As Ralvaro.Model.Context)
    End Sub

End Class
End Namespace
