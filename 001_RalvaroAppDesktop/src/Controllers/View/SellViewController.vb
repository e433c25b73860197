' Runs the order (Sell) list screen. It listens to mouse and selection events on the grid it is
' given and to every button of the toolbar it builds, and turns each event into work on a
' RalvaroContext opened for that action alone. Most handlers follow one path: read the selected
' orders from the grid through AdvancedGridViewHelper, build or gather related records, and show a
' collection form; only on OK do they save, raise RefreshRequest and often ping the action trigger
' service. Invoice numbers reserved during a handler are committed with
' InvoiceNumberHelper.SaveChanges after the context is saved, or released with DiscardChanges on
' cancel. Where a row should be reselected, PrimaryKeySelector is called only after RefreshRequest
' has been raised.
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.App.Desktop.Controllers.Form.Collection.Distribution.Sell
Imports Ralvaro.App.Desktop.Controllers.Form.Selection
Imports Ralvaro.App.Desktop.Controllers.Invoice
Imports Ralvaro.App.Desktop.Controls.ToolBars
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Forms.Select
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.Platform.Automation
Imports Ralvaro.App.Desktop.Platform.Drawing
Imports Ralvaro.App.Desktop.Platform.Drawing.Legacy
Imports Ralvaro.App.Desktop.Platform.Exporting
Imports Ralvaro.App.Desktop.Platform.Messaging
Imports Ralvaro.App.Desktop.Service.Entity
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Model
Imports Ralvaro.Model.Helpers
Imports Ralvaro.Platform
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Database.Factories
Imports Ralvaro.Platform.Exporting
Imports Ralvaro.Platform.Text
Imports Ralvaro.Platform.Xsl
Imports GenericParsing
Imports System.Data.Entity
Imports System.IO
Imports System.Xml
Imports System.Xml.Xsl
Imports WinFormToolkit

Namespace Controllers.View
    ''' <summary>
    ''' Controller behind the order grid. It owns no data of its own beyond the grid, the per-action
    ''' handlers and the latest toolbar. It raises RefreshRequest, passing itself, after each change
    ''' it saves.
    ''' </summary>
    Class SellViewController
        Implements IEntityViewController

        ''' <summary>
        ''' Raised by this class and re-raised on behalf of the create, modify and remove handlers,
        ''' always with this controller as the argument.
        ''' </summary>
        Public Event RefreshRequest As IEntityViewController.RefreshRequestEventHandler Implements IEntityViewController.RefreshRequest

        ''' <summary>
        ''' Shared handlers for create, edit and remove. Their own RefreshRequest and SelectRequest
        ''' events are wired in the constructor rather than handled here.
        ''' </summary>
        Private ReadOnly CreateController As SellCreateController
        Private ReadOnly ModifyController As SellModifyHandler
        Private ReadOnly RemoveController As EntityRemoveHandler(Of Sell)

        ''' <summary>
        ''' The grid every handler reads the current selection from, always under the "sell" key
        ''' passed to AdvancedGridViewHelper.
        ''' </summary>
        Private ReadOnly Grid As System.Windows.Forms.DataGridView
        Private ReadOnly PrimaryKeySelector As PrimaryKeySelector
        ''' <summary>
        ''' Used by ResolveBuy, so one factory instance serves every Buy created from this
        ''' controller.
        ''' </summary>
        Private ReadOnly BuyFactory As New BuyFactory
        Private ReadOnly SellFactory As New SellFactory
        ''' <summary>
        ''' Holds the toolbar from the most recent GetToolBar call. It stays Nothing until then,
        ''' which is why Grid_SelectionChanged checks it before touching any button.
        ''' </summary>
        Private WithEvents ToolBar As SellToolBar

        ''' <summary>
        ''' Wires the grid and the inner handlers once. Call GetToolBar afterwards to get the
        ''' buttons that reach the other handlers.
        ''' </summary>
        Public Sub New(Grid As System.Windows.Forms.DataGridView)
            Me.Grid = Grid
            ' One resolver reads the selected primary key from the grid and is shared by the
            ' modify and remove handlers, so both act on the same row the user picked.
            Dim Resolver As New PrimaryKeyResolver(Grid)
            PrimaryKeySelector = New PrimaryKeySelector(Grid)
            CreateController = New SellCreateController
            ModifyController = New SellModifyHandler(Resolver)
            RemoveController = New EntityRemoveHandler(Of Sell)(Resolver)

            ' Clicks and mouse moves over the Id and MailCount cells drive the flag and mail
            ' icons; see IsActionFlagSelected and IsMailIconSelected.
            AddHandler Grid.CellMouseClick, AddressOf Grid_CellMouseClick
            AddHandler Grid.CellMouseMove, AddressOf Grid_CellMouseMove

            ' Selection changes decide whether the Action and add-tax buttons are enabled.
            AddHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged

            ' The lambdas forward the inner handler's refresh under this controller's name, so
            ' listeners see one source for all grid reloads.
            AddHandler CreateController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
            ' After a create or modify, the handler asks for the affected key to be selected and
            ' PrimaryKeySelector moves the grid selection there.
            AddHandler CreateController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey

            AddHandler ModifyController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
            AddHandler ModifyController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey

            ' Remove only forwards its refresh; no select request is wired for it.
            AddHandler RemoveController.RefreshRequest, Sub() RaiseEvent RefreshRequest(Me)
        End Sub

        ''' <summary>
        ''' Builds a new toolbar on each call and attaches every button to its handler here. The
        ''' ToolBar field is then replaced, while a toolbar from an earlier call keeps its own
        ''' handlers.
        ''' </summary>
        Public Function GetToolBar() As ToolStrip Implements IEntityViewController.GetToolBar
            Dim NewToolBar As New SellToolBar
            AddHandler NewToolBar.CreateButtonClicked, AddressOf ToolBar_CreateButtonClicked
            AddHandler NewToolBar.CopyButtonClicked, AddressOf ToolBar_CopyButtonClicked
            AddHandler NewToolBar.EditButtonClicked, AddressOf ToolBar_EditButtonClicked
            AddHandler NewToolBar.RemoveButtonClicked, AddressOf ToolBar_RemoveButtonClicked
            AddHandler NewToolBar.ActionButtonClicked, AddressOf ToolBar_ActionButtonClicked
            AddHandler NewToolBar.CompleteButtonClicked, AddressOf ToolBar_CompleteButtonClicked
            AddHandler NewToolBar.MergeButtonClicked, AddressOf ToolBar_MergeButtonClicked

            AddHandler NewToolBar.PrintButtonClicked, AddressOf ToolBar_PrintButtonClicked
            AddHandler NewToolBar.PrintDataGridButtonClicked, AddressOf ToolBar_PrintDataGridButtonClicked
            AddHandler NewToolBar.BuyCreateButtonClicked, AddressOf ToolBar_CreateBuyButtonClicked
            AddHandler NewToolBar.BuyDisplayButtonClicked, AddressOf ToolBar_DisplayBuyButtonClicked
            AddHandler NewToolBar.StatusChangeButtonClicked, AddressOf ToolBar_StatusChangeButtonClicked

            AddHandler NewToolBar.MailSendButtonClicked, AddressOf ToolBar_MailSendButtonClicked
            AddHandler NewToolBar.MailDisplayButtonClicked, AddressOf ToolBar_MailDisplayButtonClicked

            AddHandler NewToolBar.ParcelCreateButtonClicked, AddressOf ToolBar_ParcelCreateButtonClicked
            AddHandler NewToolBar.ParcelAddCodeButtonClicked, AddressOf ToolBar_ParcelAddCodeButtonClicked
            AddHandler NewToolBar.ParcelDisplayButtonClicked, AddressOf ToolBar_ParcelDisplayButtonClicked

            AddHandler NewToolBar.BankPaymentCreateButtonClicked, AddressOf ToolBar_BankPaymentCreateButtonClicked
            AddHandler NewToolBar.CashPaymentCreateButtonClicked, AddressOf ToolBar_CashPaymentCreateButtonClicked
            AddHandler NewToolBar.PaymentDisplayButtonClicked, AddressOf ToolBar_PaymentDisplayButtonClicked

            AddHandler NewToolBar.InvoiceCreateButtonClicked, AddressOf ToolBar_InvoiceCreateButtonClicked
            AddHandler NewToolBar.TaxInvoiceCreateButtonClicked, AddressOf ToolBar_TaxInvoiceCreateButtonClicked
            AddHandler NewToolBar.ProformaInvoiceCreateButtonClicked, AddressOf ToolBar_ProformaInvoiceCreateButtonClicked
            AddHandler NewToolBar.InvoiceDisplayButtonClicked, AddressOf ToolBar_InvoiceDisplayButtonClicked

            AddHandler NewToolBar.ExportCsvButtonClicked, AddressOf ToolBar_ExportCsvButtonClicked
            AddHandler NewToolBar.ExportXmlButtonClicked, AddressOf ToolBar_ExportXmlButtonClicked
            AddHandler NewToolBar.ExportXlsButtonClicked, AddressOf ToolBar_ExportXlsButtonClicked

            ' Stored so that selection changes can enable or disable buttons on the toolbar that
            ' is currently shown.
            ToolBar = NewToolBar
            Return NewToolBar
        End Function

        ''' <summary>
        ''' Nothing has to happen when the view loads; the method exists only to meet the interface.
        ''' </summary>
        Public Sub HandleLoadedEvent() Implements IEntityViewController.HandleLoadedEvent
        End Sub

        ''' <summary>
        ''' A select request from the host opens the selected order for editing, just as the Edit
        ''' button does.
        ''' </summary>
        Public Sub HandleSelectRequest(e As EventArgs) Implements IEntityViewController.HandleSelectRequest
            ToolBar_EditButtonClicked(e)
        End Sub

#Region "Grid event delegate"
        ''' <summary>
        ''' Handles a click on one of the two in-cell icons. A flag in the Id cell offers that
        ''' order's pending actions, and a mail icon in the MailCount cell opens its mails. Clicks
        ''' anywhere else do nothing here.
        ''' </summary>
        Private Sub Grid_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            If IsActionFlagSelected(e) Then
                ' Action is flag selected
                Using Context As New RalvaroContext
                    ' Loads the order behind the selected row into this context, so later changes
                    ' are tracked by the same context that saves them.
                    Dim SelectedSell As Sell = AdvancedGridViewHelper.GetSelectedEntity(Of Sell)("sell", Context, Grid)
                    If SelectedSell IsNot Nothing Then
                        ' The actions on offer for one order come from the SellActionCache rows
                        ' for its Id, not from the grid.
                        Dim Actions = (From x In Context.SellActionCache
                                       Where x.SellId = SelectedSell.Id
                                       Select x.SellAction).ToList
                        ' With no cached actions the click is ignored, with no message, unlike the
                        ' toolbar Action button.
                        If Actions.Any Then
                            Dim SelectedAction As SellAction = New SellActionSelectionFormController().ShowDialog(Actions)
                            If SelectedAction IsNot Nothing Then
                                Dim Handler = New SellActionCommandHandler(Context)
                                ' The command handler takes a map from action to orders. Here a
                                ' single order is wrapped in an array, the same shape the toolbar
                                ' path fills with several orders.
                                Dim Input = New Dictionary(Of SellAction, IEnumerable(Of Sell))
                                Input.Add(SelectedAction, New Sell() {SelectedSell})
                                Handler.Execute(Input)
                                ' Unlike the toolbar path, this click path does not ping the
                                ' trigger service after running the action.
                                RaiseEvent RefreshRequest(Me)
                            End If
                        End If
                    End If
                End Using
            ElseIf IsMailIconSelected(e) Then
                Using Context As New RalvaroContext
                    Dim SelectedSell As Sell = AdvancedGridViewHelper.GetSelectedEntity(Of Sell)("sell", Context, Grid)
                    If SelectedSell IsNot Nothing Then
                        ' The mail form receives both the order list and the mails to show. Here
                        ' that is just this order and its own MailCollection.
                        Dim Form As New MailDisplayCollectionFormController(Context)
                        ' Only an OK result keeps the form's edits. The context is saved first,
                        ' then the grid reloads, then the reserved invoice numbers are committed.
                        If Form.Show({SelectedSell}, SelectedSell.MailCollection) = DialogResult.OK Then
                            Context.SaveChanges()
                            RaiseEvent RefreshRequest(Me)
                            InvoiceNumberHelper.SaveChanges(Context)
                        Else
                            ' On cancel, any invoice numbers reserved while the form was open are
                            ' released, and the unsaved context is dropped when the Using block
                            ' ends.
                            InvoiceNumberHelper.DiscardChanges(Context)
                        End If
                    End If
                End Using
            End If
        End Sub

        ''' <summary>
        ''' Shows a hand cursor only over the same icon areas that Grid_CellMouseClick reacts to, so
        ''' the cursor hints at what is clickable.
        ''' </summary>
        Private Sub Grid_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs)
            ' Or is not short-circuited, so both tests run on each move. Each test returns False
            ' on its own for header cells.
            If IsActionFlagSelected(e) Or IsMailIconSelected(e) Then
                Grid.Cursor = Cursors.Hand
            Else
                Grid.Cursor = Cursors.Arrow
            End If
        End Sub

        ''' <summary>
        ''' Keeps the Action and add-tax buttons in step with the selection. All returns True on an
        ''' empty sequence, so with no rows selected both buttons end up enabled, provided the Id
        ''' column exists for the first one.
        ''' </summary>
        Private Sub Grid_SelectionChanged(sender As Object, e As EventArgs)
            If ToolBar IsNot Nothing Then
                If ToolBar.ActionButton.Visible Then
                    ' The Action button is enabled only when every selected row has a non-null Id
                    ' whose cell is a TextAndImageCell showing an image the size of the flag
                    ' resource. Image size is the test that tells the flag apart from other
                    ' images. Without an Id column the button is disabled.
                    ToolBar.ActionButton.Enabled = If(Grid.Columns("Id") IsNot Nothing, Grid.SelectedRows.OfType(Of DataGridViewRow).All(Function(x)
                                                                                                                                             Return CType(x.DataBoundItem, DataRowView).DataView.Table.Columns("Id") IsNot Nothing AndAlso
                                                                                                                                                 Not IsDBNull(CType(x.DataBoundItem, DataRowView).Row("Id")) AndAlso
                                                                                                                                                 TypeOf x.Cells("Id") Is TextAndImageCell AndAlso
                                                                                                                                                 CType(x.Cells("Id"), TextAndImageCell).Image IsNot Nothing AndAlso
                                                                                                                                                 CType(x.Cells("Id"), TextAndImageCell).Image.Size = My.Resources.flag.Size
                                                                                                                                         End Function), False)
                End If
                ' Add-tax is enabled only when every selected row has a non-null, true
                ' HasPaymentWithoutTaxInvoice. A missing column, a null value or one false row
                ' disables it.
                ToolBar.InvoiceAddTaxButton.Enabled = Grid.SelectedRows.OfType(Of DataGridViewRow).All(Function(x)
                                                                                                          Return CType(x.DataBoundItem, DataRowView).DataView.Table.Columns("HasPaymentWithoutTaxInvoice") IsNot Nothing AndAlso
                                                                                                        Not IsDBNull(CType(x.DataBoundItem, DataRowView).Row("HasPaymentWithoutTaxInvoice")) AndAlso
                                                                                                        Convert.ToBoolean(CType(x.DataBoundItem, DataRowView).Row("HasPaymentWithoutTaxInvoice"))
                                                                                                      End Function)
            End If
        End Sub
#End Region

#Region "Tool bar event delegate"
        ''' <summary>
        ''' Creation, and the select request that follows it, are done entirely by
        ''' SellCreateController.
        ''' </summary>
        Private Sub ToolBar_CreateButtonClicked(e As EventArgs)
            CreateController.Create()
        End Sub

        ''' <summary>
        ''' Copies the selected order into a new unsaved order and opens it in the order form. Only
        ''' on OK is the copy added and saved.
        ''' </summary>
        Private Sub ToolBar_CopyButtonClicked(e As EventArgs)
            Using Context As New RalvaroContext
                Dim SelectedSell As Sell = AdvancedGridViewHelper.GetSelectedEntity(Of Sell)("sell", Context, Grid)
                If SelectedSell IsNot Nothing Then
                    Dim Form = New SellFormController(Context)
                    ' The copy is built from the selected order within this context. It is not
                    ' added to Context.Sell until the user confirms.
                    Dim NewSell = SellFactory.Create(SelectedSell, Context, True)
                    If Form.ShowDialog(NewSell) = DialogResult.OK Then
                        Context.Sell.Add(NewSell)
                        ' Saving assigns the new order its Id, which the selection a few lines
                        ' down depends on.
                        Context.SaveChanges()
                        RaiseEvent RefreshRequest(Me)
                        ' Selecting after the refresh moves the grid to the newly created copy.
                        PrimaryKeySelector.SelectPrimaryKey(NewSell.Id)
                    End If
                End If
            End Using
        End Sub

        Private Sub ToolBar_EditButtonClicked(e As EventArgs)
            ModifyController.Execute()
        End Sub

        Private Sub ToolBar_RemoveButtonClicked(e As EventArgs)
            RemoveController.Execute()
        End Sub

        ''' <summary>
        ''' Runs one action on all selected orders at once. Only actions available to every selected
        ''' order are offered.
        ''' </summary>
        Private Sub ToolBar_ActionButtonClicked(e As EventArgs)
            Using Context As New RalvaroContext
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Sells IsNot Nothing Then
                    ' Ids are copied into a list first so that the Contains call can be used in
                    ' the database query for the cache rows.
                    Dim Ids = Sells.Select(Function(y) y.Id).ToList
                    Dim Caches = Context.SellActionCache.Where(Function(x) Ids.Contains(x.SellId)).ToList
                    ' Keeps an action only if each selected order has a cache row with that
                    ' action's Id as ActionRuleId. Example: orders 1 and 2 with cache rows (1,A),
                    ' (1,B), (2,B) leave only B.
                    Dim Actions = Caches.Select(Function(x) x.SellAction).Distinct.Where(
                           Function(x)
                               Return Sells.All(
                                                   Function(s)
                                                       Return Caches.Any(
                                                                            Function(Cache)
                                                                                Return Cache.SellId = s.Id And Cache.ActionRuleId = x.Id
                                                                            End Function
                                                                        )
                                                   End Function
                                               )
                           End Function
                       ).ToList
                    If Actions.Any Then
                        Dim SelectedAction As SellAction = New SellActionSelectionFormController().ShowDialog(Actions)
                        If SelectedAction IsNot Nothing Then
                            Dim Handler = New SellActionCommandHandler(Context)
                            ' Every selected order goes to the handler under the one chosen
                            ' action.
                            Handler.Execute(New Dictionary(Of SellAction, IEnumerable(Of Sell)) From {
                            {SelectedAction, Sells}})
                            RaiseEvent RefreshRequest(Me)
                            ' After a toolbar action the trigger service is pinged without waiting
                            ' for it.
                            SellActionTriggerServiceAdapter.PingAsync()
                        End If
                    Else
                        ' Shown when the selected orders share no common action, including when
                        ' none of them has any.
                        MessageBox.Show("Nebyla nalezena žádná akce, kterou by bylo možné provézt pro všechny vybrané objednávky.", "Upozornění", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Offers only the statuses every selected order can move to, then applies the chosen one
        ''' to all of them.
        ''' </summary>
        Private Sub ToolBar_StatusChangeButtonClicked(e As EventArgs)
            Using Context As New RalvaroContext
                Dim Orders = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Orders IsNot Nothing Then
                    ' Starts from every status and narrows it per order. An order with no workflow
                    ' links at all leaves the list unchanged.
                    Dim Status As List(Of SellStatus) = Context.SellStatus.ToList
                    For Each Sell As Sell In Orders
                        ' An order's reachable statuses are the destinations of workflows that
                        ' start at its status plus the sources of workflows that end there, so
                        ' links are followed in both directions.
                        Dim Available = Sell.Status.WorkflowSourceCollection.Select(
                            Function(x) x.DestinationStatus
                        ).Union(
                            Sell.Status.WorkflowDestinationCollection.Select(
                                Function(x) x.SourceStatus
                            )
                        ).Distinct
                        If Available.Any Then
                            ' Example: all statuses {A,B,C,D}, order 1 can reach {B,C} and order 2
                            ' can reach {C,D}. The result is {C}.
                            Status = Status.Intersect(Available).ToList
                        End If
                    Next
                    If Status.Any Then
                        ' The selection list is built only from the narrowed statuses, and the
                        ' form takes its size from the saved setting.
                        Dim NewStatus = (New frmSelectListSpecification(
                            New SellStatusChangeSpecification(Context, Status)
                        ) With {.Size = My.Settings.SelectFormSize}).GetSelectedEntity(Of SellStatus)
                        If NewStatus IsNot Nothing Then
                            ' If the user declines the deposit warning, nothing changes and
                            ' nothing is saved.
                            If Not CheckMissingDeposit(Orders, NewStatus) Then Exit Sub
                            For Each Sell As Sell In Orders
                                ' Each order changes status through its own ChangeStatus before
                                ' one SaveChanges commits them all together.
                                Sell.ChangeStatus(NewStatus, Context)
                            Next
                            Context.SaveChanges()
                            RaiseEvent RefreshRequest(Me)
                            SellActionTriggerServiceAdapter.PingAsync()
                        End If
                    Else
                        ' Shown when the intersection is empty, i.e. the orders share no status to
                        ' move to.
                        MessageBox.Show("Označené objednávky nemají žádný společný stav, na který by bylo možné přejít.", "Stav nenalezen", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Completion is done by AdvancedGridViewHelper against the grid. The grid reloads only if
        ''' it reports success, yet the trigger service is pinged either way.
        ''' </summary>
        Private Sub ToolBar_CompleteButtonClicked(e As EventArgs)
            If AdvancedGridViewHelper.Complete("sell", Grid) Then RaiseEvent RefreshRequest(Me)
            SellActionTriggerServiceAdapter.PingAsync()
        End Sub

        ''' <summary>
        ''' Merges the selected orders into a target order the user names by Id. Each merge is a
        ''' separate stored procedure call, so one failure does not stop the rest.
        ''' </summary>
        Private Sub ToolBar_MergeButtonClicked(e As EventArgs)
            Using Context As New RalvaroContext
                Dim Orders = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Orders IsNot Nothing Then
                    ' The lowest selected Id is offered as the default target. Example: selecting
                    ' 12, 7 and 30 prefills "7".
                    Dim FirstID As Integer = Orders.Select(Function(I) I.Id).Min
                    Using Form As New InputForm("Sloučení objednávek", "Zadejte ID objednávky, do které si přejete vybrané položky vložit:", FirstID.ToString, False)
                    If Form.ShowDialog = DialogResult.OK Then
                        ' IsNumeric also accepts decimal text, and CInt rounds it, so "12.6" looks
                        ' up order 13.
                        If IsNumeric(Form.Input) Then
                            ' Find returns the tracked instance when the order is among those
                            ' already loaded, so the reference test below skips the target itself.
                            Dim Target As Sell = Context.Sell.Find(CInt(Form.Input))
                            If Target IsNot Nothing Then
                                Dim UnmergedOrders As New List(Of SellBase)
                                For Each Order As Sell In Orders
                                    If Order IsNot Target Then
                                        Try
                                            ' The procedure is given the source Id and then the
                                            ' target Id. Any exception only marks that order as
                                            ' not merged.
                                            Context.Database.ExecuteSqlCommand("CALL proc_merge_sell(@p0, @p1)", Order.Id, Target.Id)
                                        Catch ex As Exception
                                            UnmergedOrders.Add(Order)
                                        End Try
                                    End If
                                Next
                                If UnmergedOrders.Any Then
                                    ' All failed Ids are reported together in one warning, after
                                    ' every merge has been tried.
                                    MessageBox.Show(String.Format("Objedkávky s ID {0} nebylo možné sloučit.", Common.GetIDsString(UnmergedOrders.Select(Function(x) x.Id.ToString).ToList)), "Varování", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                                ' The grid reloads and the target is selected even when some
                                ' merges failed.
                                RaiseEvent RefreshRequest(Me)
                                PrimaryKeySelector.SelectPrimaryKey(Target.Id)
                            Else
                                MessageBox.Show("Objednávka se zadaným ID neexistuje.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        Else
                            MessageBox.Show("Zadaná hodnota není číslo.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If
                    End Using
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Prints the selected orders with a document template the user picks.
        ''' </summary>
        Private Sub ToolBar_PrintButtonClicked(e As EventArgs)
            Using Context As New RalvaroContext
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Sells IsNot Nothing Then
                    Dim SelectedTemplate = New frmSelectListSpecification(
                        New SellDocumentTemplateSpecification(Context)
                    ).GetSelectedEntity(Of DocumentTemplate)
                    If SelectedTemplate IsNot Nothing Then
                        Dim Controller = New PrintingController(Context)
                        ' PrintingController receives this context, which is why the context is
                        ' saved afterwards.
                        Controller.Execute(Sells, SelectedTemplate)
                    End If
                    ' Saving runs even when no template was chosen. The reload, though, happens
                    ' only after a template was printed.
                    Context.SaveChanges()
                    If SelectedTemplate IsNot Nothing Then RaiseEvent RefreshRequest(Me)
                End If
            End Using
        End Sub

        Private Sub ToolBar_PrintDataGridButtonClicked(e As EventArgs)
            ' Prints the grid itself as it is shown, not the order records.
            LegacyPrintController.DataGrid(Grid, "Ralvaro - výpis objednávek")
        End Sub

        ''' <summary>
        ''' Returns True when it is fine to go on. An order counts as missing a deposit only if
        ''' HasMissingDeposit is set and either its current status or the new one is ReadyToSend.
        ''' </summary>
        Private Function CheckMissingDeposit(Orders As List(Of Sell), NewStatus As SellStatus) As Boolean
            ' And and Or are not short-circuited here, so every flag is read for each order.
            Dim Missing = Orders.Where(Function(x) x.HasMissingDeposit And (x.Status.ReadyToSend Or NewStatus.ReadyToSend)).ToList
            If Missing.Any Then
                Dim Msg As String = String.Empty
                ' One order gets a sentence naming its single Id. Several orders get the joined Id
                ' list and plural wording.
                If Missing.Count = 1 Then
                    Msg = "V objednávce s ID " & Missing.First.Id & " bylo nalezeno zboží, které vyžaduje zaplacení zálohy. Záloha však doposud nebyla zaplacena."
                Else
                    Dim Ids = Missing.Select(Function(x) x.Id.ToString).ToList
                    Msg = "V objednávkách s ID " & Common.GetIDsString(Ids) & " bylo nalezeno zboží, které vyžaduje zaplacení zálohy. Zálohy však doposud nebyly zaplaceny."
                End If
                Msg &= " Přejete si přesto pokračovat?"
                ' The user confirms with Yes to carry on despite the unpaid deposits. No maps to
                ' False, which cancels the status change.
                Return MessageBox.Show(Msg, "Záloha na zboží nebyla uhrazena", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes
            Else
                Return True
            End If
        End Function
#End Region

#Region "Action flag"
        ''' <summary>
        ''' True only for a click or hover within the first 16 pixels of an Id cell that is a
        ''' TextAndImageCell with an image. Header cells, with negative indexes, return False.
        ''' </summary>
        Private Function IsActionFlagSelected(e As DataGridViewCellMouseEventArgs) As Boolean
            If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
                ' e.Location is relative to the cell, so X below 16 means the icon area at the
                ' left edge of the cell.
                If e.Location.X < 16 AndAlso Grid.Columns(e.ColumnIndex).Name = "Id" AndAlso
                   TypeOf Grid.Rows(e.RowIndex).Cells("Id") Is TextAndImageCell Then
                    Return CType(Grid.Rows(e.RowIndex).Cells("Id"), TextAndImageCell).Image IsNot Nothing
                End If
            End If
            Return False
        End Function

        ''' <summary>
        ''' True only within the first 16 pixels of a MailCount cell whose bound row has a non-null
        ''' MailCount above zero. A missing column, a null or a zero count yields False.
        ''' </summary>
        Private Function IsMailIconSelected(e As DataGridViewCellMouseEventArgs) As Boolean
            If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
                If e.Location.X < 16 AndAlso
                    Grid.Columns(e.ColumnIndex).Name = "MailCount" AndAlso
                    CType(Grid.Rows(e.RowIndex).DataBoundItem, DataRowView).DataView.Table.Columns("MailCount") IsNot Nothing AndAlso
                    Not IsDBNull(CType(Grid.Rows(e.RowIndex).DataBoundItem, DataRowView).Row("MailCount")) Then Return (Convert.ToInt32(CType(Grid.Rows(e.RowIndex).DataBoundItem, DataRowView).Row("MailCount")) > 0)
            End If
            Return False
        End Function
#End Region

#Region "Mail"
        ''' <summary>
        ''' Sends a mail built from a chosen template to every selected order. The orders are read
        ''' as SellBase.
        ''' </summary>
        Private Sub ToolBar_MailSendButtonClicked(e As EventArgs)
            Using Context As New RalvaroContext
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of SellBase)("sell", Context, Grid)
                If Sells IsNot Nothing Then
                    Dim Template As TemplateEmail = New frmSelectListSpecification(
                        New TemplateEmailSpecification(Context)
                    ).GetSelectedEntity(Of TemplateEmail)
                    If Template IsNot Nothing Then
                        ' The mail handler is disposed before the context is saved, so the save
                        ' happens once sending is finished.
                        Using Handler As New SellMailHandler(Context)
                            Handler.Execute(Sells, Template)
                        End Using
                        Context.SaveChanges()
                        RaiseEvent RefreshRequest(Me)
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Shows the mails of all selected orders in one form and keeps the edits only on OK.
        ''' </summary>
        Private Sub ToolBar_MailDisplayButtonClicked(e As EventArgs)
            Using Context As New RalvaroContext
                Dim Form = New MailDisplayCollectionFormController(Context)
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Sells IsNot Nothing Then
                    ' Mails from all selected orders are flattened into one list for the form.
                    Dim Mails = Sells.SelectMany(Function(x) x.MailCollection).ToList
                    If Form.Show(Sells, Mails) = DialogResult.OK Then
                        Context.SaveChanges()
                        RaiseEvent RefreshRequest(Me)
                        ' Invoice numbers reserved while the form was open are committed only
                        ' after the context was saved.
                        InvoiceNumberHelper.SaveChanges(Context)
                    Else
                        InvoiceNumberHelper.DiscardChanges(Context)
                    End If
                End If
            End Using
        End Sub
#End Region

#Region "Parcel"
        ''' <summary>
        ''' Proposes one new parcel per selected order and lets the user edit them. Only on OK are
        ''' they added to the context.
        ''' </summary>
        Private Sub ToolBar_ParcelCreateButtonClicked(e As EventArgs)
            Using DB As New RalvaroContext
                Dim Form = New ParcelCollectionFormController("Vytvoření zásilek k objednávkám", DB)
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", DB, Grid)
                If Sells IsNot Nothing Then
                    ' Parcels are built before the form opens so that the form can show and edit
                    ' them.
                    Dim Parcels = CreateParcels(Sells, DB)
                    If Form.Show(Sells, Parcels) = DialogResult.OK Then
                        For Each Parcel As Parcel In Parcels
                            ' Each parcel is added and saved on its own, inside the loop.
                            DB.Parcel.Add(Parcel)
                            DB.SaveChanges()
                        Next
                        RaiseEvent RefreshRequest(Me)
                        SellActionTriggerServiceAdapter.PingAsync()
                    End If
                End If
            End Using
        End Sub

        Private Sub ToolBar_ParcelAddCodeButtonClicked(e As EventArgs)
            ' Adding barcodes is handled by ParcelHelper against the grid's selection.
            Helpers.ParcelHelper.AddBarcode("sell", Grid)
        End Sub

        Private Sub ToolBar_ParcelDisplayButtonClicked(e As EventArgs)
            Using Context As New RalvaroContext
                Dim Form = New ParcelCollectionFormController("Zásilky k objednávkám", Context)
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Sells IsNot Nothing Then
                    ' Every existing parcel of the selected orders is collected for the form, so
                    ' edits made there are saved on OK.
                    Dim Parcels = Sells.SelectMany(Function(x) x.ParcelCollection).ToList
                    If Form.Show(Sells, Parcels) = DialogResult.OK Then
                        Context.SaveChanges()
                        RaiseEvent RefreshRequest(Me)
                        SellActionTriggerServiceAdapter.PingAsync()
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Returns one parcel per order, in the order given, each made by ParcelFactory from that
        ''' order and the context.
        ''' </summary>
        Private Function CreateParcels(Sells As IList(Of Sell), DB As Ralvaro.Platform.Database.Context) As IList(Of Parcel)
            Dim Container As New List(Of Parcel)

            Dim Factory As New ParcelFactory
            For Each Sell As Sell In Sells
                Dim NewParcel As Parcel = Factory.Create(Sell, DB)
                Container.Add(NewParcel)
            Next

            Return Container
        End Function
#End Region

#Region "Payment"
        ''' <summary>
        ''' Proposes one bank payment per selected order. On OK each one is added and saved, then
        ''' the trigger service is pinged.
        ''' </summary>
        Private Sub ToolBar_BankPaymentCreateButtonClicked(e As EventArgs)
            Using Context As New RalvaroContext
                Dim Form = New PaymentCollectionFormController("Vytvoření bankovních plateb k objednávkám", Context)
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Sells IsNot Nothing Then
                    Dim Payments = CreateBankPayments(Sells, Context)
                    If Form.Show(Sells, Payments) = DialogResult.OK Then
                        For Each Payment As Payment In Payments
                            Context.Payment.Add(Payment)
                            Context.SaveChanges()
                        Next
                        RaiseEvent RefreshRequest(Me)
                        SellActionTriggerServiceAdapter.PingAsync()
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Same flow as bank payments, but CashPaymentFactory builds the payments.
        ''' </summary>
        Private Sub ToolBar_CashPaymentCreateButtonClicked(e As EventArgs)
            Using Context As New RalvaroContext
                Dim Form = New PaymentCollectionFormController("Vytvoření hotovostních plateb k objednávkám", Context)
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Sells IsNot Nothing Then
                    Dim Payments = CreateCashPayments(Sells, Context)
                    If Form.Show(Sells, Payments) = DialogResult.OK Then
                        For Each Payment As Payment In Payments
                            Context.Payment.Add(Payment)
                            Context.SaveChanges()
                        Next
                        RaiseEvent RefreshRequest(Me)
                        SellActionTriggerServiceAdapter.PingAsync()
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Shows payments tied to the orders directly as well as those tied to the orders'
        ''' invoices.
        ''' </summary>
        Private Sub ToolBar_PaymentDisplayButtonClicked(e As EventArgs)
            Using Context As New RalvaroContext
                Dim Form = New PaymentCollectionFormController("Platby k objednávkám", Context)
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Sells IsNot Nothing Then
                    ' Union drops repeats, so a payment reachable both from the order and from one
                    ' of its invoices is listed once.
                    Dim Payments = Sells.SelectMany(Function(s As Sell) s.PaymentCollection.Union(s.InvoiceCollection.SelectMany(Function(i) i.PaymentCollection))).ToList
                    If Form.Show(Sells, Payments) = DialogResult.OK Then
                        Context.SaveChanges()
                        RaiseEvent RefreshRequest(Me)
                        SellActionTriggerServiceAdapter.PingAsync()
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Returns one BankPayment per order, typed as Payment, for the shared payment form.
        ''' </summary>
        Private Function CreateBankPayments(Sells As IList(Of Sell), DB As Ralvaro.Platform.Database.Context) As IList(Of Payment)
            Dim Container As New List(Of Payment)

            Dim Factory As New BankPaymentFactory
            For Each Sell As Sell In Sells
                Dim NewPayment As BankPayment = Factory.Create(Sell, DB)
                Container.Add(NewPayment)
            Next

            Return Container
        End Function

        ''' <summary>
        ''' Returns one CashPayment per order, in order, typed as Payment.
        ''' </summary>
        Private Function CreateCashPayments(Sells As IList(Of Sell), DB As Ralvaro.Platform.Database.Context) As IList(Of Payment)
            Dim Container As New List(Of Payment)

            Dim Factory As New CashPaymentFactory
            For Each Sell As Sell In Sells
                Dim NewPayment As CashPayment = Factory.Create(Sell, DB)
                Container.Add(NewPayment)
            Next

            Return Container
        End Function
#End Region

#Region "Invoice"
        ''' <summary>
        ''' Ordinary and proforma invoices share CreateInvoices and differ only by the InvoiceType
        ''' that picks the prefix.
        ''' </summary>
        Private Sub ToolBar_InvoiceCreateButtonClicked(e As EventArgs)
            CreateInvoices(InvoiceType.Invoice)
        End Sub

        ''' <summary>
        ''' Creates tax invoices for the selected orders' payments that do not yet have one.
        ''' </summary>
        Private Sub ToolBar_TaxInvoiceCreateButtonClicked(e As EventArgs)
            Using Context As New RalvaroContext
                Dim Form As New InvoiceCollectionFormController("Vytvoření daňových dokladů k objednávkám", Context)
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Sells IsNot Nothing Then
                    ' When the setting orders by Id, the numbers are reserved in ascending order
                    ' Id. Example: selection 9, 4, 6 gets numbers for 4, 6, 9 in turn.
                    If My.Application.DefinitionRepository.Setting.SellInvoiceCreationOrder = SellInvoiceCreationOrder.Id Then
                        Sells = Sells.OrderBy(Function(x) x.Id).ToList
                    End If
                    Dim Invoices = CreateTaxInvoices(Sells, Context)
                    ' AndAlso keeps the form from opening when no prefix was found. That case also
                    ' goes to the discard branch.
                    If Invoices IsNot Nothing AndAlso Form.Show(Sells, Invoices) = DialogResult.OK Then
                        Context.SaveChanges()
                        RaiseEvent RefreshRequest(Me)
                        InvoiceNumberHelper.SaveChanges(Context)
                        SellActionTriggerServiceAdapter.PingAsync()
                    Else
                        ' Reached on cancel or when there is no prefix; any identifiers already
                        ' reserved are released.
                        InvoiceNumberHelper.DiscardChanges(Context)
                    End If
                End If
            End Using
        End Sub

        Private Sub ToolBar_ProformaInvoiceCreateButtonClicked(e As EventArgs)
            CreateInvoices(InvoiceType.Proforma)
        End Sub

        Private Sub ToolBar_InvoiceDisplayButtonClicked(e As EventArgs)
            Using Context As New RalvaroContext
                ' Shows the invoices of the selected orders. On OK the edits are saved and the
                ' number changes committed.
                Dim Form = New InvoiceCollectionFormController("Faktury k objednávkám", Context)
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Sells IsNot Nothing Then
                    Dim Invoices = Sells.SelectMany(Function(x) x.InvoiceCollection).ToList
                    If Form.Show(Sells, Invoices) = DialogResult.OK Then
                        Context.SaveChanges()
                        RaiseEvent RefreshRequest(Me)
                        InvoiceNumberHelper.SaveChanges(Context)
                        SellActionTriggerServiceAdapter.PingAsync()
                    Else
                        InvoiceNumberHelper.DiscardChanges(Context)
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Creates one invoice of the given type per selected order, following the same reserve,
        ''' show, then commit or discard pattern as tax invoices.
        ''' </summary>
        Private Sub CreateInvoices(Type As InvoiceType)
            Using Context As New RalvaroContext
                Dim Form = New InvoiceCollectionFormController("Vytvoření faktur k objednávkám", Context)
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Sells IsNot Nothing Then
                    If My.Application.DefinitionRepository.Setting.SellInvoiceCreationOrder = SellInvoiceCreationOrder.Id Then
                        Sells = Sells.OrderBy(Function(x) x.Id).ToList
                    End If
                    ' This call picks the three-argument overload, which builds the invoices.
                    Dim Invoices = CreateInvoices(Type, Sells, Context)
                    If Invoices IsNot Nothing AndAlso Form.Show(Sells, Invoices) = DialogResult.OK Then
                        Context.SaveChanges()
                        RaiseEvent RefreshRequest(Me)
                        InvoiceNumberHelper.SaveChanges(Context)
                        SellActionTriggerServiceAdapter.PingAsync()
                    Else
                        InvoiceNumberHelper.DiscardChanges(Context)
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Returns Nothing when no prefix resolves for the type, so the caller can skip the form.
        ''' Otherwise it returns one invoice per order, each already added to DB.Invoice.
        ''' </summary>
        Private Function CreateInvoices(Type As InvoiceType, Sells As IList(Of Sell), DB As Ralvaro.Platform.Database.Context) As IList(Of Ralvaro.Platform.Database.Invoice)
            Dim Resolver As New InvoicePrefixResolver(DB)
            Dim Prefix As InvoicePrefix = Resolver.Resolve(Type)
            If Prefix IsNot Nothing Then
                Dim Container As New List(Of Ralvaro.Platform.Database.Invoice)
                Dim Factory As New InvoiceFactory
                For Each Sell As Sell In Sells
                    ' One identifier is reserved per invoice, in loop order, which is why the
                    ' callers sort the orders first.
                    Dim Identifier As Integer = InvoiceNumberHelper.ReserveIdentifier(Prefix.Id, DB)
                    Dim NewInvoice = Factory.CreateBySell(Identifier, Prefix, Sell, DB)
                    ' Invoices are added to the context right away. On cancel they are dropped
                    ' with the context, and DiscardChanges releases their numbers.
                    DB.Invoice.Add(NewInvoice)
                    Container.Add(NewInvoice)
                Next
                Return Container
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Like CreateInvoices, but it uses the Tax prefix and creates one invoice per payment that
        ''' lacks a tax invoice. An order with no such payment yields no invoice.
        ''' </summary>
        Private Function CreateTaxInvoices(Sells As IList(Of Sell), DB As Ralvaro.Platform.Database.Context) As IList(Of Ralvaro.Platform.Database.Invoice)
            Dim Resolver As New InvoicePrefixResolver(DB)
            Dim Prefix As InvoicePrefix = Resolver.Resolve(InvoiceType.Tax)
            If Prefix IsNot Nothing Then
                Dim Container As New List(Of Ralvaro.Platform.Database.Invoice)
                Dim Factory As New InvoiceFactory
                For Each Sell As Sell In Sells
                    ' The payments are fixed into a list before any invoice is created, so new
                    ' invoices do not change the set being looped over.
                    For Each Payment As Payment In SellHelper.GetPaymentsWithoutTaxInvoice(Sell).ToList
                        Dim Identifier As Integer = InvoiceNumberHelper.ReserveIdentifier(Prefix.Id, DB)
                        Dim NewInvoice = Factory.CreateTaxInvoice(Identifier, Prefix, Sell, Payment, DB)
                        DB.Invoice.Add(NewInvoice)
                        Container.Add(NewInvoice)
                    Next
                Next
                Return Container
            Else
                Return Nothing
            End If
        End Function
#End Region

#Region "BuyHandler"
        ''' <summary>
        ''' For each Product item, turns the unit-less quantity into individual product units. It then
        ''' links every unit of the item to a buy item. ResolveBuy creates a new Buy for every item.
        ''' </summary>
        Private Sub ToolBar_CreateBuyButtonClicked(sender As Object, e As EventArgs)
            ' No RefreshRequest is raised after this save, so the grid is not reloaded by this
            ' handler.
            Using Context As New RalvaroContext
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Sells IsNot Nothing Then
                    Dim BuyFactory As New BuyFactory

                    For Each Sell As Sell In Sells
                        ' Only Product lines are linked to buys; other item types are skipped.
                        For Each Item As SellItem In Sell.ItemCollection.Where(
                            Function(x)
                                Return x.Type = SellItemType.Product
                            End Function
                        )

                            ' ResolveBuy returns a new Buy on every call. ResolveBuyItem then
                            ' finds or adds the line for this item's product in that Buy.
                            Dim Buy As Ralvaro.Platform.Database.Buy = ResolveBuy(Item, Context)
                            Dim BuyItem As BuyItem = ResolveBuyItem(Item, Buy, Context)
                            ' A buy item without a product gets no units at all.
                            If BuyItem.Product IsNot Nothing Then
                                Dim Product = BuyItem.Product
                                ' The product is switched to unit tracking before its units are
                                ' created.
                                Product.AllowUnit = True
                                ' Creates one product unit per unit-less piece. Both ends of each
                                ' link are set and each new record is added to its set, so the
                                ' graph is complete before saving. Zero pieces means no new units.
                                For Counter As Integer = 1 To Item.QuantityWithoutUnit
                                    Dim NewProductUnit = Context.ProductUnit.Create
                                    NewProductUnit.Product = Product
                                    Product.ProductUnitCollection.Add(NewProductUnit)
                                    Context.ProductUnit.Add(NewProductUnit)

                                    Dim NewSellItemUnit = Context.SellItemUnit.Create
                                    NewSellItemUnit.SellItem = Item
                                    NewSellItemUnit.ProductUnit = NewProductUnit
                                    Item.UnitCollection.Add(NewSellItemUnit)
                                    NewProductUnit.SellItemUnitCollection.Add(NewSellItemUnit)
                                    Context.SellItemUnit.Add(NewSellItemUnit)
                                Next

                                ' Once the pieces are units, the unit-less counts of both lines
                                ' are set to zero.
                                BuyItem.QuantityWithoutUnit = 0
                                Item.QuantityWithoutUnit = 0

                                ' Walks every unit on the sell item, including any the item had
                                ' before this click. Example: 3 pieces plus 2 existing units give
                                ' 5 buy item units.
                                For Each Unit As SellItemUnit In Item.UnitCollection
                                    Dim NewBuyItemUnit = Context.BuyItemUnit.Create
                                    NewBuyItemUnit.BuyItem = BuyItem
                                    NewBuyItemUnit.ProductUnit = Unit.ProductUnit
                                    BuyItem.UnitCollection.Add(NewBuyItemUnit)
                                    NewBuyItemUnit.ProductUnit.BuyItemUnitCollection.Add(NewBuyItemUnit)
                                    Context.BuyItemUnit.Add(NewBuyItemUnit)
                                Next
                            End If
                        Next
                    Next
                    ' One SaveChanges writes all orders' new buys, units and links together.
                    Context.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Shows the buys reached from the selected orders through their product units.
        ''' </summary>
        Private Sub ToolBar_DisplayBuyButtonClicked(sender As Object, e As EventArgs)
            Using Context As New RalvaroContext
                Dim Form = New BuyCollectionFormController("Nákupy k objednávkám", Context)
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Sells IsNot Nothing Then
                    ' Path: order, then items, then sell item units, then product unit, then buy
                    ' item units, then the buy. Buy item units with no buy are dropped, and
                    ' Distinct lists a buy shared by several units once.
                    Dim Buys = Sells.SelectMany(
                        Function(x)
                            Return x.ItemCollection
                        End Function
                    ).SelectMany(
                        Function(x)
                            Return x.UnitCollection
                        End Function
                    ).Select(
                        Function(x)
                            Return x.ProductUnit
                        End Function
                    ).SelectMany(
                        Function(x)
                            Return x.BuyItemUnitCollection
                        End Function
                    ).Where(
                        Function(x)
                            Return x.BuyItem.Buy IsNot Nothing
                        End Function
                    ).Select(
                        Function(x)
                            Return x.BuyItem.Buy
                        End Function
                    ).Distinct.ToList
                    If Form.Show(Sells, Buys) = DialogResult.OK Then
                        Context.SaveChanges()
                        RaiseEvent RefreshRequest(Me)
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Always returns a new Buy from the shared factory field. The sell item does not affect
        ''' the result.
        ''' </summary>
        Private Function ResolveBuy(SellItem As SellItem, DB As Ralvaro.Platform.Database.Context) As Ralvaro.Platform.Database.Buy
            Return BuyFactory.Create(DB)
        End Function

        ''' <summary>
        ''' Reuses the Buy's existing line for the same product object. Otherwise it adds a line
        ''' with the sell item's title, price and product and a unit-less quantity of zero.
        ''' </summary>
        Private Function ResolveBuyItem(SellItem As SellItem, Buy As Ralvaro.Platform.Database.Buy, DB As Ralvaro.Platform.Database.Context) As BuyItem
            ' Product is compared by reference, so a match needs the same tracked product
            ' instance.
            Dim ExistingBuyItem As BuyItem = Buy.ItemCollection.FirstOrDefault(Function(x) x.Product Is SellItem.Product)
            If ExistingBuyItem IsNot Nothing Then
                Return ExistingBuyItem
            Else
                Dim ChildBuyItem As BuyItem = DB.BuyItem.Create
                ChildBuyItem.Title = SellItem.Title
                ChildBuyItem.QuantityWithoutUnit = 0
                ChildBuyItem.Price = SellItem.Price
                ChildBuyItem.Buy = Buy
                ChildBuyItem.Product = SellItem.Product
                Buy.ItemCollection.Add(ChildBuyItem)
                Return ChildBuyItem
            End If
        End Function
#End Region

#Region "CSV"
        Private Sub ToolBar_ExportCsvButtonClicked(e As EventArgs)
            ' CSV export runs entirely in AdvancedGridViewHelper, over the grid under the "sell"
            ' key.
            AdvancedGridViewHelper.ExportToCsv("sell", Grid)
        End Sub
#End Region

#Region "XML"
        ''' <summary>
        ''' Writes the selected orders to a temporary XML file, optionally runs an XSLT from the
        ''' selection form over it, then copies the result where the user chooses. The Finally block
        ''' removes the temporary file on every exit path, including the early Exit Sub.
        ''' </summary>
        Private Sub ToolBar_ExportXmlButtonClicked(e As EventArgs)
            Dim Path As String = IO.Path.GetTempFileName
            Try
            Using Context As New RalvaroContext
                Dim Sells = AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", Context, Grid)
                If Sells IsNot Nothing Then
                    Dim TextResolver As New TextResolver(Context)
                    ' The document is saved before the form opens, because the transform reads
                    ' from that path.
                    CreateXmlDocument(Sells, TextResolver).Save(Path)
                    ' The form is told how many orders are being exported.
                    Dim SelectForm As New frmSelectXml("sell", Context, Sells.Count)
                    ' A cancel exits here; the Finally block still deletes the temporary file.
                    If SelectForm.ShowDialog <> DialogResult.OK Then Exit Sub
                    If SelectForm.IsTransformUsed Then
                        Dim Selected As Object = SelectForm.GetSelectedEntity
                        If Selected IsNot Nothing Then
                            Try
                                Dim OutputPath As String = IO.Path.GetTempFileName
                                Dim Transform = New XslCompiledTransform
                                ' The stylesheet is read from the template's Content text instead
                                ' of from a file.
                                Transform.Load(New XmlTextReader(New StringReader(CType(Selected, TemplateXslt).Content)))
                                Transform.Transform(Path, OutputPath)

                                ' The transformed output replaces the original temporary file, so
                                ' the rest of the method uses Path whether or not a transform ran.
                                File.Delete(Path)
                                File.Move(OutputPath, Path)
                            Catch ex As Exception
                                ' On any transform error the message is shown and the
                                ' untransformed XML is still offered for saving.
                                MessageBox.Show("Při transformaci nastala chyba, zkontrolujte prosím vybraný transformační předpis v nastavení.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                        End If
                    End If

                    Dim Dialog As New SaveFileDialog With {
                        .InitialDirectory = My.Settings.FileDialogPath,
                        .Filter = "Soubory XML|*.xml|All Files|*.*",
                        .FileName = "ralvaro_order_export.xml"
                    }
                    If Dialog.ShowDialog = DialogResult.OK Then
                        Try
                            ' Copy overwrites an existing target. The temporary file is deleted
                            ' only after the copy succeeds.
                            File.Copy(Path, Dialog.FileName, True)
                            File.Delete(Path)
                        Catch ex As Exception
                            MessageBox.Show("Do zadaného umístění nelze zapisovat.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        ' The folder is remembered even when the copy failed.
                        My.Settings.FileDialogPath = IO.Path.GetDirectoryName(Dialog.FileName)
                    End If
                End If
            End Using
            Finally
                If File.Exists(Path) Then File.Delete(Path)
            End Try
        End Sub

        ''' <summary>
        ''' Produces a ralvaro root holding one sell element per order. Each sell element has one
        ''' child element per attribute key and an items element with one item per order line.
        ''' </summary>
        Private Function CreateXmlDocument(Sells As IEnumerable(Of Sell), TextResolver As TextResolver) As XmlDocument
            ' The declaration states UTF-8; the Save call above writes the document to the
            ' temporary path.
            Dim Document As New XmlDocument
            Document.AppendChild(Document.CreateXmlDeclaration("1.0", "UTF-8", String.Empty))

            ' Create root element
            Dim Root As XmlElement = Document.CreateElement("ralvaro")
            Document.AppendChild(Root)

            ' Each order becomes one sell element under the root, in the order of the sequence.
            For Each Sell As Sell In Sells
                Root.AppendChild(CreateSellXmlElement(Sell, Document, TextResolver))
            Next

            Return Document
        End Function

        ''' <summary>
        ''' Each key from GetAttributeList becomes an element name, so keys must be valid XML names
        ''' or CreateElement throws.
        ''' </summary>
        Private Function CreateSellXmlElement(Sell As Sell, Document As XmlDocument, TextResolver As TextResolver) As XmlElement
            Dim SellElement As XmlElement = Document.CreateElement("sell")

            ' Sell header
            For Each Key As String In Sell.GetAttributeList
                Dim AttributeElement As XmlElement = Document.CreateElement(Key)
                ' Each value is the text the resolver gives for the key wrapped in brackets.
                ' Example: key Id resolves "[Id]" against this order.
                AttributeElement.AppendChild(Document.CreateTextNode(TextResolver.Resolve(String.Format("[{0}]", Key), Sell)))
                SellElement.AppendChild(AttributeElement)
            Next

            ' Container for all sell items
            Dim ItemContainer As XmlElement = Document.CreateElement("items")
            ' Item elements follow the order of ItemCollection, all inside a single items element.
            For Each SellItem As SellItem In Sell.ItemCollection
                ItemContainer.AppendChild(CreateSellItemXmlElement(SellItem, Document, TextResolver))
            Next
            SellElement.AppendChild(ItemContainer)

            Return SellElement
        End Function

        ''' <summary>
        ''' Same key to element scheme as the order, applied to one sell item through its own
        ''' GetAttributeList.
        ''' </summary>
        Private Function CreateSellItemXmlElement(SellItem As SellItem, Document As XmlDocument, TextResolver As TextResolver) As XmlElement
            Dim ItemElement As XmlElement = Document.CreateElement("item")

            For Each Key As String In SellItem.GetAttributeList
                Dim AttributeElement As XmlElement = Document.CreateElement(Key)
                AttributeElement.AppendChild(Document.CreateTextNode(TextResolver.Resolve(String.Format("[{0}]", Key), SellItem)))
                ItemElement.AppendChild(AttributeElement)
            Next

            Return ItemElement
        End Function
#End Region

#Region "XLS"
        ''' <summary>
        ''' Exports orders to an XLSX file through a chosen Excel template.
        ''' </summary>
        Private Sub ToolBar_ExportXlsButtonClicked(e As EventArgs)
            Using Context As New RalvaroContext
                Dim SelectedTemplate = New frmSelectListSpecification(
                    New ExcelTemplateSpecification(Context)
                ).GetSelectedEntity(Of Template)

                If SelectedTemplate IsNot Nothing Then
                    ' The template decides the source: a date range over all orders, or the grid
                    ' selection. Nothing means the user cancelled or nothing was selected.
                    Dim Sells = GetSellsForExport(SelectedTemplate, Context)
                    If Sells IsNot Nothing Then

                        Dim ExportableSells As IEnumerable(Of IExportable)
                        ' The sell_item view exports one row per order line, leaving out Postage
                        ' lines. Any other view exports one row per order.
                        If SelectedTemplate.View.Id <> "sell_item" Then
                            ExportableSells = Sells.Cast(Of IExportable)
                        Else
                            ExportableSells = Sells.SelectMany(Function(x) x.ItemCollection.Where(Function(i) i.Type <> SellItemType.Postage)).Cast(Of IExportable).ToList
                        End If

                        ' The suggested name carries today's date as yyyy-MM-dd. When no file name
                        ' comes back, nothing is written.
                        Dim FileName As String = Helper.SaveFile(New FileDialogQuery With {
                            .FileName = String.Format("objednavky-{0:yyyy-MM-dd}.ralvaro.xlsx", Date.Today),
                            .Type = FileType.XLSX
                        })
                        If FileName IsNot Nothing Then
                            ' FileMode.Create replaces an existing file. The stream is closed
                            ' after the handler has been disposed.
                            Using Stream As New FileStream(FileName, FileMode.Create)
                                Using Handler As New ExcelExportHandler(Context)
                                    Handler.Execute(New ExcelExportCommand(ExportableSells, SelectedTemplate, Stream))
                                End Using
                            End Using
                        End If
                    End If
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Templates with a date range ignore the grid selection and export every order created in
        ''' the chosen range. Returns Nothing if the date dialog is cancelled.
        ''' </summary>
        Private Function GetSellsForExport(Template As Template, DB As Ralvaro.Platform.Database.Context) As List(Of Sell)
            If Template.HasDateRange Then
                Dim DateRangeForm As New DateRangeSelectForm With {
                    .ViewModel = New DateRangeViewModel With {
                        .FromDate = New Date(Date.Today.Year, Date.Today.Month, 1).AddMonths(-1),
                        .ToDate = New Date(Date.Today.Year, Date.Today.Month, 1).AddDays(-1)
                    }
                }
                If DateRangeForm.ShowDialog = DialogResult.OK Then
                    ' Both bounds are inclusive, compared against DateCreated.
                    Return DB.Sell.Where(Function(x) x.DateCreated >= DateRangeForm.ViewModel.FromDate And x.DateCreated <= DateRangeForm.ViewModel.ToDate).ToList
                Else
                    Return Nothing
                End If
            Else
                Return AdvancedGridViewHelper.GetSelectedEntities(Of Sell)("sell", DB, Grid)
            End If
        End Function
#End Region
    End Class
End Namespace
