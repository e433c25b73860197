' Base for editing existing entities in a dialog chosen by the subclass through
' ResolveFormController. The dialog works on the entity in place. On OK, RefreshRequest is raised
' and then SelectRequest; otherwise nothing happens.
Imports WinFormToolkit

Namespace Controllers.Collection
Friend MustInherit Class EntityModifyHandler(Of TModel As Class)

    Public Event RefreshRequest()
    Public Event SelectRequest(Entity As TModel)

    Protected ReadOnly DB As Ralvaro.Platform.Database.Context

    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        Me.DB = DB
    End Sub

    Public Overridable Sub Modify(Entity As TModel)
        ' A cancelled dialog raises no events, and nothing here reverts changes the dialog may
        ' have made to the entity.
        If Me.ResolveFormController(Entity).ShowDialog(Entity) = DialogResult.OK Then
            RaiseEvent RefreshRequest()
            RaiseEvent SelectRequest(Entity)
        End If
    End Sub

    Protected MustOverride Function ResolveFormController(Entity As TModel) As IFormController(Of DialogResult, TModel)

    ''' <summary>
    ''' Lets subclasses that override Modify raise the same events themselves.
    ''' </summary>
    Protected Sub RaiseRefreshRequest()
        RaiseEvent RefreshRequest()
    End Sub

    Protected Sub RaiseSelectRequest(Entity As TModel)
        RaiseEvent SelectRequest(Entity)
    End Sub

End Class
End Namespace
