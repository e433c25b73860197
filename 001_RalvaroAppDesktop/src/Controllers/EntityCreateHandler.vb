Imports WinFormToolkit

Namespace Controllers

    ''' <summary>
    ''' Creates a new TModel in its own context, lets its form edit it and saves it only when the
    ''' form returns OK. The owner then reloads the view and selects the new row by key.
    ''' </summary>
    Friend MustInherit Class EntityCreateHandler(Of TModel As Class)

        Public Event RefreshRequest()
        Public Event SelectRequest(PrimaryKey As Object())

        ''' <summary>
        ''' Nothing means no entity can be made, and then no form opens.
        ''' </summary>
        Protected MustOverride Function CreateEntity(DB As Ralvaro.Platform.Database.Context) As TModel

        Protected MustOverride Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As IFormController(Of DialogResult, TModel)

        Public Sub Create()
            Using DB As New RalvaroContext
                Dim Entity As TModel = CreateEntity(DB)

                If Entity Is Nothing Then
                    Return
                End If

                If ResolveFormController(DB).ShowDialog(Entity) = DialogResult.OK Then
                    Database.ExecutionStrategy.Execute(Sub()
                                                           DB.Set(Of TModel).Add(Entity)
                                                           DB.SaveChanges()
                                                           AfterSave(Entity, DB)
                                                       End Sub)

                    RaiseEvent RefreshRequest()
                    RaiseEvent SelectRequest(DB.GetPrimaryKey(Entity))
                Else
                    AfterCancel(Entity, DB)
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Keeps the invoice numbers reserved while the form was open.
        ''' </summary>
        Protected Overridable Sub AfterSave(Entity As TModel, DB As Ralvaro.Platform.Database.Context)
            Ralvaro.Platform.InvoiceNumberHelper.SaveChanges(DB)
        End Sub

        ''' <summary>
        ''' Hands back the invoice numbers reserved while the form was open.
        ''' </summary>
        Protected Overridable Sub AfterCancel(Entity As TModel, DB As Ralvaro.Platform.Database.Context)
            Ralvaro.Platform.InvoiceNumberHelper.DiscardChanges(DB)
        End Sub

    End Class

End Namespace
