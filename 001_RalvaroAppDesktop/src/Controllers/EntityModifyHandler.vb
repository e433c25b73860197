Imports WinFormToolkit

Namespace Controllers

    ''' <summary>
    ''' Opens the row picked by the key resolver in its form, in a context of its own, and saves it
    ''' only when the form returns OK.
    ''' </summary>
    Friend MustInherit Class EntityModifyHandler(Of TModel As Class)

        Public Event RefreshRequest()
        Public Event SelectRequest(PrimaryKey As Object())

        Protected ReadOnly PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            Me.PrimaryKeyResolver = PrimaryKeyResolver
        End Sub

        Protected MustOverride Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As IFormController(Of DialogResult, TModel)

        Public Sub Modify()
            Dim PrimaryKey As Object() = PrimaryKeyResolver.GetPrimaryKey()

            If PrimaryKey Is Nothing Then
                MessageBox.Show("Není vybrán žádný řádek.", "Neplatná operace", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            Using DB As New RalvaroContext
                ' Find gives Nothing when the row is gone meanwhile, and then no form opens.
                Dim Entity As TModel = DB.Set(Of TModel).Find(PrimaryKey)

                If Entity Is Nothing Then
                    Return
                End If

                If ResolveFormController(DB).ShowDialog(Entity) = DialogResult.OK Then
                    Database.ExecutionStrategy.Execute(Sub()
                                                           DB.SaveChanges()
                                                           Ralvaro.Platform.InvoiceNumberHelper.SaveChanges(DB)
                                                       End Sub)

                    RaiseEvent RefreshRequest()
                    RaiseEvent SelectRequest(DB.GetPrimaryKey(Entity))
                Else
                    Ralvaro.Platform.InvoiceNumberHelper.DiscardChanges(DB)
                End If
            End Using
        End Sub

    End Class

End Namespace
