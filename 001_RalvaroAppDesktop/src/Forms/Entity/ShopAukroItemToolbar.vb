' Base toolbar for the Aukro items grid. It links and unlinks items to the owner named by
' EntityType, opens the selected item for editing, and sends quantity changes and cancellations
' through the Aukro integration handlers. The change and cancel actions read the grid's selected
' IntegrationAukroItem, do nothing when no row is selected, and refresh the grid after the handler
' has run.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Forms.Entity
    Partial MustInherit Class ShopAukroItemToolbar

        ''' <summary>
        ''' Owner kind passed to AssignRelated and UnassignRelated; the product and offer subclasses
        ''' return "product" and "shop_aukro_offer".
        ''' </summary>
        Protected MustOverride ReadOnly Property EntityType As String

        Sub New(Entity As Object, Grid As BasicGridView, Database As Ralvaro.Platform.Database.Context)
            MyBase.New(Entity, Grid, Database)

            Me.InitializeComponent()
        End Sub

        Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsbAdd.Click
            Helpers.BasicGridViewHelper.AssignRelated(Me.EntityType, "shop_aukro_item", Me.Entity, Me.Database, Me.Grid)
        End Sub
        ''' <summary>
        ''' Also handles a double-click on any grid cell, so double-clicking opens the same form as
        ''' the edit button.
        ''' </summary>
        Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click, Grid.CellDoubleClick
            Helpers.BasicGridViewHelper.EditRelatedForm("shop_aukro_item", Me.Database, Me.Grid)
        End Sub
        Private Sub tsbRemove_Click(sender As Object, e As EventArgs) Handles tsbRemove.Click
            Helpers.BasicGridViewHelper.UnassignRelated(Me.EntityType, "shop_aukro_item", Me.Entity, Me.Database, Me.Grid)
        End Sub

        Private Sub tsbChangeQuantity_Click(sender As Object, e As EventArgs) Handles tsbChangeQuantity.Click
            Dim AukroItem As IntegrationAukroItem = Helpers.BasicGridViewHelper.GetSelectedEntity(Of IntegrationAukroItem)(Me.Grid)
            If AukroItem IsNot Nothing Then
                ' The prompt starts with the item's current quantity as text.
                Using InputForm As New Forms.InputForm("Změna množství", "Zadejte nové množství:", AukroItem.Quantity.ToString, False)
                If InputForm.ShowDialog = DialogResult.OK Then
                    Dim NewQuantity As Integer
                    ' Only positive integers pass: "5" leads to a change to 5, while "0", "-2" or
                    ' "abc" show the error message and send nothing.
                    If Integer.TryParse(InputForm.Input, NewQuantity) AndAlso NewQuantity > 0 Then
                        ' The change covers exactly the selected item and holds one quantity
                        ' change of type Absolute that carries the entered value.
                        Dim Args As New Ralvaro.Platform.Integration.Aukro.AukroItemChangeArgs With {.ItemCollection = {AukroItem},
                                                                                             .ChangeCollection = New List(Of Ralvaro.Platform.Integration.Aukro.IAukroItemChangeModel) From {New Ralvaro.Platform.Integration.Aukro.AukroItemQuantityChangeModel With {.Type = Ralvaro.Platform.Integration.Aukro.AukroItemQuantityChangeType.Absolute,
                                                                                                                                                                                                                       .Value = NewQuantity}}}
                        ' The handler is disposed as soon as TaskRunner.Execute returns.
                        Using Change As New Ralvaro.Platform.Integration.Aukro.AukroItemChangeHandler(Me.Database)
                            WinFormToolkit.TaskRunner.Execute(Of Ralvaro.Platform.Integration.Aukro.AukroItemChangeResult)("Změna nabídky na Aukro.cz...", Function() Change.Execute(Args))
                        End Using
                        ' The grid is redrawn only on the valid path, after the change call has
                        ' returned.
                        Me.Grid.RefreshView()
                    Else
                        MessageBox.Show("Zadané množství není platné.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    End If
                End If
                End Using
            End If
        End Sub

        Private Sub tsbCancelOffer_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
            Dim AukroItem As IntegrationAukroItem = Helpers.BasicGridViewHelper.GetSelectedEntity(Of IntegrationAukroItem)(Me.Grid)
            If AukroItem IsNot Nothing Then
                ' Cancels only the selected item, and no confirmation is asked before the handler
                ' runs.
                Dim Args As New Ralvaro.Platform.Integration.Aukro.AukroItemCancelArgs With {.ItemCollection = {AukroItem}}
                Using Cancel As New Ralvaro.Platform.Integration.Aukro.AukroItemCancelHandler(Me.Database)
                    WinFormToolkit.TaskRunner.Execute(Of Ralvaro.Platform.Integration.Aukro.AukroItemCancelResult)("Ukončení nabídky na Aukro.cz...", Function() Cancel.Execute(Args))
                End Using
                Me.Grid.RefreshView()
            End If
        End Sub

        ''' <summary>
        ''' Opening a row goes through the edit button, so it behaves exactly like the edit action.
        ''' </summary>
        Protected Overrides Sub OpenRow()
            Me.tsbEdit.PerformClick()
        End Sub
    End Class
End Namespace
