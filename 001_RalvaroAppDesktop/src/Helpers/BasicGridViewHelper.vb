' Grid actions for related-entity lists on an edit form: creating, assigning, editing, removing,
' unlinking and reordering rows that belong to a parent entity. A new related entity comes from
' Common.CreateEntity and its own Load, can get a sequence number, and is shown in a modal form;
' only an OK result lets Common.AddRelatedEntity attach it. Each action that needs a row starts
' from GetSelectedEntity, which warns the user and returns Nothing when no row is current. Most
' actions finish with SelectEntity, so the grid cursor lands on the affected entity.
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports System.Data.Entity

Namespace Helpers
Class BasicGridViewHelper

    ''' <summary>
    ''' Builds a related entity from an entity the user picked, not from the parent. The parent
    ''' Entity is used only for sequence numbering.
    ''' </summary>
    Public Shared Function CreateRelatedEntity(ByVal EntityType As String, ByVal RelatedEntityType As String, ByVal SelectedType As String, ByVal Entity As Object, ByVal SelectedEntity As Object, ByRef Database As Ralvaro.Model.Context, ByVal Sequence As Boolean) As ILoadable
        '
        ' Vytvoří instanci podle parametru RelatedEntityType.
        '
        ' Entita SelectedEntity je typu SelectedType.
        '
        ' Funkce Load může vyhodit chybu kvůli nevhodným parametrům.
        '
        Dim RelatedEntity = Common.CreateEntity(RelatedEntityType, Database)
        ' Reload refreshes the picked entity from the database, dropping its in-memory edits, so
        ' Load copies stored values.
        Database.Entry(SelectedEntity).Reload()
        RelatedEntity.Load(SelectedType, SelectedEntity, Database)
        If Sequence Then
            ' Numbering runs after Load, so it sees the entity already filled.
            Common.AddSequenceNumber(EntityType, RelatedEntityType, Entity, RelatedEntity)
        End If
        Return RelatedEntity
    End Function

    ''' <summary>
    ''' Unlike the select variant, the new entity is loaded from the parent itself. Showing the form
    ''' and attaching it is left to the six-argument overload.
    ''' </summary>
    Public Overloads Shared Sub AddRelatedForm(ByVal EntityType As String, ByVal RelatedEntityType As String, ByRef Entity As Object, ByRef Database As Ralvaro.Model.Context, ByRef Grid As BasicGridView, Optional ByVal Sequence As Boolean = False)
        Dim RelatedEntity As ILoadable = Common.CreateEntity(RelatedEntityType, Database)
        RelatedEntity.Load(EntityType, Entity, Database)
        If Sequence Then
            Common.AddSequenceNumber(EntityType, RelatedEntityType, Entity, RelatedEntity)
        End If
        AddRelatedForm(EntityType, RelatedEntityType, Entity, RelatedEntity, Database, Grid)
    End Sub

    Public Overloads Shared Sub AddRelatedFormSelect(ByVal SelectType As String, ByVal EntityType As String, ByVal RelatedEntityType As String, ByRef Entity As Object, ByRef Database As Ralvaro.Model.Context, ByRef Grid As BasicGridView, Optional ByVal Sequence As Boolean = False)
        ' If the user picks nothing, nothing is created.
        Dim SelectedEntity = New SelectForm(SelectType, Database, Nothing).GetSelectedEntity()
        If SelectedEntity IsNot Nothing Then
            Dim RelatedEntity As ILoadable = CreateRelatedEntity(EntityType, RelatedEntityType, SelectType, Entity, SelectedEntity, Database, Sequence)
            AddRelatedForm(EntityType, RelatedEntityType, Entity, RelatedEntity, Database, Grid)
        End If
    End Sub

    Public Shared Sub AssignRelated(ByVal EntityType As String, ByVal RelatedEntityType As String, ByVal Entity As Object, ByVal Database As Ralvaro.Model.Context, ByRef Grid As BasicGridView)
        ' Links an existing entity of RelatedEntityType picked from a list, rather than creating
        ' one. No edit form is shown.
        Dim RelatedEntity As ILoadable = New SelectForm(RelatedEntityType, Database, Nothing).GetSelectedEntity()
        If RelatedEntity IsNot Nothing Then
            Database.Entry(Of ILoadable)(RelatedEntity).Reload()
            RelatedEntity.Load(EntityType, Entity, Database)
            Common.AddRelatedEntity(EntityType, RelatedEntityType, Entity, RelatedEntity)
            SelectEntity(Grid, RelatedEntity)
        End If
    End Sub

    Public Shared Sub EditRelatedForm(ByVal ViewName As String, ByVal Database As Ralvaro.Model.Context, ByRef Grid As BasicGridView)
        Dim SelectedEntity = GetSelectedEntity(Grid)
        Dim Form As BindingForm

        ' Ukončení metody
        If SelectedEntity Is Nothing Then
            Return
        End If

        ' StoreChanges runs before the dialog opens. The dialog result then chooses whether
        ' CancelChanges or RevertChanges follows, so each StoreChanges call is paired with exactly
        ' one of them.
        Form = Common.GetNewForm(ViewName, SelectedEntity)
        Database.StoreChanges()
        Form.DataSource = SelectedEntity
        Form.Database = Database
        If Form.ShowDialog() = DialogResult.OK Then
            Database.CancelChanges()
            ' RefreshView can rebuild the rows, so the edited entity is found again by reference.
            Grid.RefreshView()
            SelectEntity(Grid, SelectedEntity)
        Else
            Database.RevertChanges()
        End If
    End Sub

    Public Shared Sub RemoveRelated(ByVal EntityType As String, ByVal RelatedEntityType As String, ByVal Entity As Object, ByVal Grid As BasicGridView, ByVal Database As Ralvaro.Platform.Database.Context, Optional ByVal Sequence As Boolean = False)
        Dim RelatedEntity = GetSelectedEntity(Grid)

        ' Ukončení metody
        If RelatedEntity Is Nothing Then
            Exit Sub
        End If

        ' Removal goes through Common together with the database context, unlike UnassignRelated,
        ' which only edits the collection.
        Common.RemoveRelatedEntity(EntityType, RelatedEntityType, Entity, RelatedEntity, Database)

        If Grid.Rows.Count > 0 Then
            ' The cursor is reset to the first cell of whatever row is now current.
            Grid.CurrentCell = Grid.CurrentRow.Cells(0)
        End If
        If Sequence Then
            ' Renumbering runs after removal, so the remaining items can be renumbered without the
            ' removed one.
            Common.SetSequenceNumbers(EntityType, RelatedEntityType, Entity)
        End If
        Grid.Refresh()
    End Sub

    Public Shared Sub UnassignRelated(ByVal EntityType As String, ByVal RelatedEntityType As String, ByVal Entity As Object, ByVal Database As Ralvaro.Model.Context, ByRef Grid As BasicGridView)
        '
        ' Validace: Grid.SelectedEntity
        '
        Dim RelatedEntity = GetSelectedEntity(Grid)

        ' Ukončení metody
        If RelatedEntity Is Nothing Then
            Exit Sub
        End If

        ' Only unlinks the entity from the parent's collection. The branches below also clear the
        ' back-references that some pairs keep.
        Common.GetRelatedEntities(EntityType, RelatedEntityType, Entity).Remove(RelatedEntity)

        If EntityType = "sell" AndAlso RelatedEntityType = "payment" Then
            DirectCast(RelatedEntity, Payment).Sell = Nothing

        ElseIf EntityType = "product" AndAlso RelatedEntityType = "shop_aukro_item" Then
            With DirectCast(RelatedEntity, IntegrationAukroItem)
                If .Offer IsNot Nothing Then
                    Common.GetRelatedEntities("shop_aukro_offer", "shop_aukro_item", .Offer).Remove(RelatedEntity)
                    .Offer = Nothing
                End If
            End With

        End If

        If Grid.Rows.Count > 0 Then
            Grid.CurrentCell = Grid.CurrentRow.Cells(0)
        End If
    End Sub

    Public Shared Sub MoveUp(ByRef Grid As BasicGridView)
        '
        ' Validace?: Index > 0
        '
        If Grid.CurrentRow.Index <= 0 Then
            Exit Sub
        End If

        Dim Item As ISequence = GetSelectedEntity(Grid)
        Dim Item2 As ISequence = Grid.Rows(Grid.CurrentRow.Index - 1).DataBoundItem.Object
        Dim Seq As UInteger = Item.GetSequence()
        Dim Seq2 As UInteger = Item2.GetSequence()
        '
        ' Oprava sekvenčních čísel
        Item.SetSequence(Integer.MaxValue)
        Item2.SetSequence(Seq)
        Item.SetSequence(Seq2)
        Grid.RefreshView()
        SelectEntity(Grid, Item)
    End Sub

    Public Shared Sub MoveDown(ByRef Grid As BasicGridView)
        '
        ' Validace?: Index < Count - 1
        '
        If Grid.CurrentRow.Index >= (Grid.Rows.Count - 1) Then
            Exit Sub
        End If

        Dim Item As ISequence = GetSelectedEntity(Grid)
        Dim Item2 As ISequence = Grid.Rows(Grid.CurrentRow.Index + 1).DataBoundItem.Object
        Dim Seq As UInteger = Item.GetSequence()
        Dim Seq2 As UInteger = Item2.GetSequence()
        '
        ' Oprava sekvenčních čísel
        Item.SetSequence(Integer.MaxValue)
        Item2.SetSequence(Seq)
        Item.SetSequence(Seq2)
        Grid.RefreshView()
        SelectEntity(Grid, Item)
    End Sub

    ''' <summary>
    ''' Returns Nothing after showing an error box. Callers treat Nothing as a signal to stop
    ''' without showing a second message.
    ''' </summary>
    Public Shared Function GetSelectedEntity(ByVal Grid As BasicGridView) As Object
        If Grid.CurrentRow Is Nothing Then
            MessageBox.Show("Není vybrán žádný řádek.", "Neplatná operace", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        Else
            Return Grid.CurrentRow.DataBoundItem.Object
        End If
    End Function

    Public Shared Function GetSelectedEntity(Of TModel)(ByVal Grid As BasicGridView) As TModel
        Return GetSelectedEntity(Grid)
    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty list, when no rows are selected, after the same error box.
    ''' </summary>
    Public Shared Function GetSelectedEntities(ByVal Grid As BasicGridView) As IList(Of Object)
        Dim Result As List(Of Object)
        If Grid.SelectedRows.Count > 0 Then
            Result = New List(Of Object)
            For Each Row As DataGridViewRow In Grid.SelectedRows
                Result.Add(Row.DataBoundItem.Object)
            Next
            Return Result
        Else
            MessageBox.Show("Není vybrán žádný řádek.", "Neplatná operace", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End If
    End Function

    Public Shared Function GetSelectedEntities(Of TModel)(ByVal Grid As BasicGridView) As IList(Of TModel)
        Dim Entities = GetSelectedEntities(Grid)
        If Entities Is Nothing Then
            Return Nothing
        End If
        ' OfType drops items that are not TModel, so the list can be shorter than the selection.
        Return Entities.OfType(Of TModel).ToList
    End Function

    Public Shared Sub SelectEntity(ByVal Grid As BasicGridView, ByVal Item As Object)
        For Each Row As DataGridViewRow In Grid.Rows
            ' Matching is by reference, and it stops at the first match. If no row matches, the
            ' current cell stays as it was.
            If Row.DataBoundItem.Object Is Item Then
                ' Checking the cell count keeps Cells(0) from failing on a row that has no cells.
                If Row.Cells.Count > 0 Then
                    Grid.CurrentCell = Row.Cells(0)
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' RelatedEntity must already be loaded. Marking it NewEntry tells the form it is not yet
    ''' attached. On Cancel it is never added to the parent.
    ''' </summary>
    Public Overloads Shared Sub AddRelatedForm(ByVal EntityType As String, ByVal RelatedEntityType As String, ByRef Entity As Object, ByRef RelatedEntity As Object, ByRef Database As Ralvaro.Model.Context, ByRef Grid As BasicGridView)
        Dim Form = Common.GetNewForm(RelatedEntityType, RelatedEntity)

        Form.Database = Database
        Form.DataSource = RelatedEntity
        Form.NewEntry = True
        If Form.ShowDialog() = DialogResult.OK Then
            Common.AddRelatedEntity(EntityType, RelatedEntityType, Entity, RelatedEntity)
            SelectEntity(Grid, RelatedEntity)
        End If
    End Sub

End Class
End Namespace
