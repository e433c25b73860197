Namespace Controllers

    ''' <summary>
    ''' Removes the rows selected in the grid straight through a context of its own, after a Yes/No
    ''' prompt, so a subclass can act on each entity before it goes and on the save.
    ''' </summary>
    Friend Class EntityRemoveContextHandler(Of TModel As Class)

        Public Event RefreshRequest()

        Protected ReadOnly PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            Me.PrimaryKeyResolver = PrimaryKeyResolver
        End Sub

        Public Sub Remove()
            Dim Keys As List(Of Object()) = PrimaryKeyResolver.GetPrimaryKeyList().ToList()

            If Not Keys.Any() Then
                MessageBox.Show("Není vybrán žádný řádek.", "Neplatná operace", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            Dim Message As String = If(Keys.Count > 1, "Opravdu si přejete označené položky smazat?", "Opravdu si přejete položku smazat?")

            If MessageBox.Show(Message, "Potvrzení smazání", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Using DB As New RalvaroContext
                    For Each Key As Object() In Keys
                        Dim Entity As TModel = DB.Set(Of TModel).Find(Key)

                        If Entity IsNot Nothing Then
                            OnEntityRemove(Entity, DB)
                            DB.Set(Of TModel).Remove(Entity)
                        End If
                    Next

                    OnSave(DB)
                End Using

                RaiseEvent RefreshRequest()
            End If
        End Sub

        ''' <summary>
        ''' Runs for each entity while it is still in the set.
        ''' </summary>
        Protected Overridable Sub OnEntityRemove(Entity As TModel, DB As Ralvaro.Model.Context)
        End Sub

        Protected Overridable Sub OnSave(DB As Ralvaro.Model.Context)
            DB.SaveChanges()
        End Sub

    End Class

End Namespace
