' Deletes the grid's selected rows after the user confirms. Keys come from the primary key
' resolver, and the prompt wording depends on how many rows are selected. Removal runs through
' TaskRunner with the remove adapter resolved for TModel, and then RefreshRequest tells listeners
' to reload.
Namespace Controllers

    Friend Class EntityRemoveHandler(Of TModel As Class)

        Public Event RefreshRequest()
        Protected ReadOnly PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver

        Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)
            Me.PrimaryKeyResolver = PrimaryKeyResolver
        End Sub

        Public Sub Execute()

            Dim Keys As IEnumerable(Of Object()) = GetSelectedKeys()

            If Keys IsNot Nothing Then

                Dim Message As String = ""

                If Keys.Count > 1 Then
                    Message = "Opravdu si přejete označené položky smazat?"
                ElseIf Keys.Count = 1 Then
                    Message = "Opravdu si přejete položku smazat?"
                End If

                If MessageBox.Show(Message, "Potvrzení smazání", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    WinFormToolkit.TaskRunner.Execute(
                        Sub() Service.EntityRemoveAdapterResolver.Resolve(Of TModel)().Remove(Keys)
                    )
                    ' Raised only after a Yes answer, right after the TaskRunner call returns.
                    RaiseEvent RefreshRequest()
                End If

            End If

        End Sub

        ''' <summary>
        ''' Shows an error and returns Nothing when nothing is selected, and Execute treats that as
        ''' a cancel.
        ''' </summary>
        Private Function GetSelectedKeys() As IEnumerable(Of Object())
            Dim Keys As IEnumerable(Of Object()) = PrimaryKeyResolver.GetPrimaryKeyList()
            If Keys.Any Then
                Return Keys
            Else
                MessageBox.Show("Není vybrán žádný řádek.", "Neplatná operace", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
        End Function

    End Class

End Namespace
