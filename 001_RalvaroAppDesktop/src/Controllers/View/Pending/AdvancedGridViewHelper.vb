' Temporary: stands in for Helpers/AdvancedGridViewHelper.vb, which stays out of the build until
' frmSelectListSpecification (settings window, issue 18) and EmailHelper (issue 19) come in. Only the
' members Forms/SelectForm uses, same code as there. Delete this file when the real one comes back.
Namespace Helpers
Friend Class AdvancedGridViewHelper

    Public Shared Function GetSelectedEntity(ViewName As String, Database As Global.Ralvaro.Model.Context, Grid As DataGridView) As Object
        Dim _IDs As Object() = New Controllers.DataGridView.PrimaryKeyResolverProvider(Grid).Provide(ViewName).GetPrimaryKey
        If _IDs IsNot Nothing Then
            Return GetEntity(ViewName, Database, _IDs)
        Else
            MessageBox.Show("Není vybrán žádný řádek.", "Neplatná operace", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return Nothing
        End If
    End Function

    Public Shared Function GetSelectedEntities(Of TEntity)(ViewName As String, Database As Global.Ralvaro.Model.Context, Grid As DataGridView) As List(Of TEntity)
        Dim _IDs As List(Of Object()) = New Controllers.DataGridView.PrimaryKeyResolverProvider(Grid).Provide(ViewName).GetPrimaryKeyList
        If _IDs.Count <> 0 Then
            Return GetEntities(Of TEntity)(ViewName, Database, _IDs)
        Else
            MessageBox.Show("Není vybrán žádný řádek.", "Neplatná operace", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return Nothing
        End If
    End Function

End Class
End Namespace
