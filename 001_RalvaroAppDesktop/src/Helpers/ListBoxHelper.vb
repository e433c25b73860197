' Shared helpers run add, copy, edit, remove and reorder actions for a ListBox whose items wrap
' entities in an Object property and whose DataSource exposes an inner DataSource collection. Each
' public action first reads the selection through GetSelectedEntity, which shows an error dialog
' and returns Nothing when no row is selected. It then opens the BindingForm from
' Common.GetNewForm. New and copied entities reach the list only when the dialog returns OK, and
' SelectEntity then reselects them. MoveUp and MoveDown swap Sequence values between neighbouring
' items.
Imports System.Runtime.CompilerServices
Imports Ralvaro.App.Desktop.Controls.Form.Collection
Imports Ralvaro.App.Desktop.Controls.Form.[Single]
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Helpers

    Friend Class ListBoxHelper
        Public Shared Sub AddForm(ByVal EntityType As String, ByVal ListBox As ListBox, ByVal DB As Ralvaro.Model.Context)
            ' Creates a blank entity from the DB set for EntityType and hands it to the private
            ' overload.
            AddForm(EntityType, Common.GetDBSet(EntityType, DB).Create(), ListBox, DB)
        End Sub
        Public Shared Sub AddFormSequence(ByVal EntityType As String, ByVal ListBox As ListBox, ByVal DB As Ralvaro.Model.Context)
            ' The created entity must implement ISequence so that AddFormSequence can number it
            ' before the dialog opens.
            Dim Entity As Ralvaro.Model.ISequence = Common.GetDBSet(EntityType, DB).Create()
            AddFormSequence(EntityType, Entity, ListBox, DB)
        End Sub
        ''' <summary>
        ''' The entity is shown as a new entry and is added to the list's bound collection and
        ''' selected only on OK, so a cancelled dialog leaves the collection unchanged.
        ''' </summary>
        Private Shared Sub AddForm(ByVal EntityType As String, Entity As Object, ByVal ListBox As ListBox, ByVal DB As Ralvaro.Model.Context)
            Dim EntityForm As BindingForm = Common.GetNewForm(EntityType)
            EntityForm.DataSource = Entity
            EntityForm.Database = DB
            EntityForm.NewEntry = True
            If EntityForm.ShowDialog = DialogResult.OK Then
                ListBox.DataSource.DataSource.Add(Entity)
                SelectEntity(Entity, ListBox)
            End If
        End Sub
        Private Shared Sub AddFormSequence(ByVal EntityType As String, Entity As Object, ByVal ListBox As ListBox, ByVal DB As Ralvaro.Model.Context)
            ' Numbering happens before AddForm, so the sequence is set whether or not the dialog
            ' is later accepted.
            Common.SetSequenceNumber(EntityType, Entity, DB)
            AddForm(EntityType, Entity, ListBox, DB)
        End Sub
        Public Shared Sub CopyForm(ByVal EntityType As String, ByVal ListBox As ListBox, ByVal DB As Ralvaro.Model.Context)
            Dim SelectedEntity = GetSelectedEntity(ListBox)

            If SelectedEntity IsNot Nothing Then
                ' A fresh entity is filled from the selected one through Load, and the copy, not
                ' the selected entity, goes to the form.
                Dim Entity As Ralvaro.Model.ILoadable = Common.GetDBSet(EntityType, DB).Create()
                Entity.Load(EntityType, SelectedEntity, DB)
                AddForm(EntityType, Entity, ListBox, DB)
            End If
        End Sub
        Public Shared Sub CopyFormSequence(ByVal EntityType As String, ByVal ListBox As ListBox, ByVal DB As Ralvaro.Model.Context)
            Dim SelectedEntity = GetSelectedEntity(ListBox)

            If SelectedEntity IsNot Nothing Then
                Dim Entity As Ralvaro.Model.ILoadable = Common.GetDBSet(EntityType, DB).Create()
                Entity.Load(EntityType, SelectedEntity, DB)
                AddFormSequence(EntityType, Entity, ListBox, DB)
            End If
        End Sub
        Public Shared Sub EditForm(ByVal EntityType As String, ByVal ListBox As ListBox, ByVal DB As Ralvaro.Model.Context)
            Dim SelectedEntity = GetSelectedEntity(ListBox)

            If SelectedEntity IsNot Nothing Then
                ' StoreChanges runs before the form edits the selected entity in place. OK then
                ' calls CancelChanges and refreshes the list, and any other result calls
                ' RevertChanges.
                DB.StoreChanges()
                Dim EntityForm As BindingForm = Common.GetNewForm(EntityType)
                EntityForm.DataSource = SelectedEntity
                EntityForm.Database = DB
                If EntityForm.ShowDialog() = DialogResult.OK Then
                    DB.CancelChanges()
                    ListBox.DataSource.Refresh()
                    SelectEntity(SelectedEntity, ListBox)
                Else
                    DB.RevertChanges()
                End If
            End If
        End Sub
        Public Shared Sub Remove(ByVal EntityType As String, ByVal ListBox As ListBox, ByVal DB As Ralvaro.Model.Context)
            Dim SelectedEntity = GetSelectedEntity(ListBox)

            If SelectedEntity IsNot Nothing Then
                ' Removes the entity from the DB set for EntityType. RemoveRelated, by contrast,
                ' only drops it from the list's bound collection.
                Common.GetDBSet(EntityType, DB).Remove(SelectedEntity)
            End If
        End Sub
        Public Shared Sub RemoveRelated(ByVal EntityType As String, ByVal ListBox As ListBox, ByVal DB As Ralvaro.Model.Context)
            Dim SelectedEntity = GetSelectedEntity(ListBox)

            If SelectedEntity IsNot Nothing Then
                ListBox.DataSource.DataSource.Remove(SelectedEntity)
            End If
        End Sub
        Public Shared Sub MoveUp(ByVal EntityType As String, ByVal ListBox As ListBox)
            ' Swaps Sequence with the item above and moves the selection with it. For example,
            ' selected index 2 with Sequence 30 and index 1 with Sequence 20 swap to 20 and 30,
            ' and SelectedIndex becomes 1. Index 0 or no selection (-1) does nothing.
            If ListBox.SelectedIndex > 0 Then
                Dim SelectedEntity = ListBox.SelectedItem.Object
                Dim PreviousEntity = ListBox.Items(ListBox.SelectedIndex - 1).Object
                Dim SelectedSequence As Integer = SelectedEntity.Sequence
                SelectedEntity.Sequence = PreviousEntity.Sequence
                PreviousEntity.Sequence = SelectedSequence
                ListBox.SelectedIndex -= 1
            End If
        End Sub
        Public Shared Sub MoveDown(ByVal EntityType As String, ByVal ListBox As ListBox)
            ' An index of -1 means nothing is selected, and the last item has no neighbour below,
            ' so both cases are skipped.
            If ListBox.SelectedIndex >= 0 AndAlso ListBox.SelectedIndex < ListBox.Items.Count - 1 Then
                Dim SelectedEntity = ListBox.SelectedItem.Object
                Dim NextEntity = ListBox.Items(ListBox.SelectedIndex + 1).Object
                Dim SelectedSequence As Integer = SelectedEntity.Sequence
                SelectedEntity.Sequence = NextEntity.Sequence
                NextEntity.Sequence = SelectedSequence
                ListBox.SelectedIndex += 1
            End If
        End Sub
        Public Shared Sub SelectEntity(Entity As Object, ByVal ListBox As ListBox)
            For Each Item In ListBox.Items
                ' Matches by reference, not equality, and if no item wraps Entity the selection
                ' stays as it was.
                If Item.Object Is Entity Then
                    ListBox.SelectedItem = Item
                    Exit For
                End If
            Next
        End Sub
        Public Shared Function GetSelectedEntity(ByVal ListBox As ListBox) As Object
            If ListBox.SelectedItem IsNot Nothing Then
                Return ListBox.SelectedItem.Object
            Else
                MessageBox.Show("Není vybrán žádný řádek.", "Neplatná operace", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
        End Function
        Public Shared Function GetSelectedEntity(Of TEntity)(ByVal ListBox As ListBox) As TEntity
            ' Delegates to the untyped lookup, so the same error dialog appears when nothing is
            ' selected.
            Return GetSelectedEntity(ListBox)
        End Function
    End Class
End Namespace
