' Connects an invoice grid, and the toolbar built by GetToolBar, to separate create, modify,
' remove and credit controllers. All four share one primary key resolver built from the grid.
' Their refresh requests are re-raised as this controller's RefreshRequest, and their select
' requests go to a primary key selector that highlights the affected row. Copy, FSP2003 and Money
' exports, PDF, print and the product action click each open their own RalvaroContext for the
' length of the handler. The XML export skips the database and fetches documents over HTTP, one
' request per key prefix. GetToolBar must run before selection changes can enable the credit
' button, because the ToolBar property stays Nothing until then.
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey
Imports Ralvaro.App.Desktop.Controllers.DataGridView.PrimaryKey.Entity
Imports Ralvaro.App.Desktop.Controls.ToolBars
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Database.Factories
Imports WinFormToolkit
Imports System.Xml
Imports System.Net.Http
Imports System.Net.Http.Headers

Namespace Controllers.View

  ''' <summary>
  ''' Connects the invoice grid and its toolbar to the create, modify, remove and credit
  ''' controllers. Every write goes through a short-lived RalvaroContext that is disposed when the
  ''' handler ends.
  ''' </summary>
  Friend Class InvoiceViewController
    Implements IEntityViewController

    ''' <summary>
    ''' Raised with this instance whenever a sub-controller, a copy or a product action has changed
    ''' data the grid shows.
    ''' </summary>
    Public Event RefreshRequest As IEntityViewController.RefreshRequestEventHandler Implements IEntityViewController.RefreshRequest

    Private ReadOnly CreateController As InvoiceCreateController
    Private ReadOnly ModifyController As InvoiceModifyController
    Private ReadOnly RemoveController As InvoiceRemoveController

    Private ReadOnly Grid As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Shared by all four sub-controllers, so they read the same selected keys from the grid. Keys
    ''' are Object arrays of {Id, IdPrefix}, as the copy handler and the XML export use them.
    ''' </summary>
    Private ReadOnly PrimaryKeyResolver As PrimaryKeyResolver
    Private ReadOnly PrimaryKeySelector As PrimaryKeySelector

    Private ReadOnly CreditCreateController As Entity.Invoice.CreditInvoiceCreateController

    Sub New(Grid As System.Windows.Forms.DataGridView)
      Me.Grid = Grid
      Me.PrimaryKeyResolver = New InvoicePrimaryKeyResolver(Grid)
      Me.PrimaryKeySelector = New InvoicePrimaryKeySelector(Grid)
      Me.CreateController = New InvoiceCreateController(PrimaryKeyResolver)
      Me.ModifyController = New InvoiceModifyController(PrimaryKeyResolver)
      Me.RemoveController = New InvoiceRemoveController(PrimaryKeyResolver)
      Me.CreditCreateController = New Entity.Invoice.CreditInvoiceCreateController(PrimaryKeyResolver)

      ' Grid events are hooked here, so the cursor hint and the action flag click work before any
      ' toolbar exists. Selection changes have no effect until GetToolBar has stored a toolbar.
      AddHandler Grid.CellMouseClick, AddressOf Grid_CellMouseClick
      AddHandler Grid.CellMouseMove, AddressOf Grid_CellMouseMove
      AddHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged

      ' Each lambda forwards a sub-controller's refresh as this controller's own event, so
      ' listeners subscribe only here. The remove controller gets no select request, so after a
      ' removal only a refresh happens.
      AddHandler CreateController.RefreshRequest, Sub()
                                                    RaiseEvent RefreshRequest(Me)
                                                  End Sub
      AddHandler CreateController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
      AddHandler ModifyController.RefreshRequest, Sub()
                                                    RaiseEvent RefreshRequest(Me)
                                                  End Sub
      AddHandler ModifyController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
      AddHandler RemoveController.RefreshRequest, Sub()
                                                    RaiseEvent RefreshRequest(Me)
                                                  End Sub
      AddHandler CreditCreateController.RefreshRequest, Sub()
                                                          RaiseEvent RefreshRequest(Me)
                                                        End Sub
      AddHandler CreditCreateController.SelectRequest, AddressOf PrimaryKeySelector.SelectPrimaryKey
    End Sub

    ''' <summary>
    ''' Builds a new toolbar on every call and keeps only the latest in ToolBar. Only that one has
    ''' its credit button toggled on selection changes, while earlier toolbars stay wired to the
    ''' same click handlers.
    ''' </summary>
    Function GetToolBar() As ToolStrip Implements IEntityViewController.GetToolBar
      Dim ToolBar As New InvoiceToolBar()
      AddHandler ToolBar.CreateButtonClicked, AddressOf ToolBar_CreateButtonClicked
      AddHandler ToolBar.CreateInvoiceButtonClicked, AddressOf ToolBar_CreateInvoiceButtonClicked
      AddHandler ToolBar.CreateProformaInvoiceButtonClicked, AddressOf ToolBar_CreateProformaInvoiceButtonClicked
      AddHandler ToolBar.CreateTaxInvoiceButtonClicked, AddressOf ToolBar_CreateTaxInvoiceButtonClicked
      AddHandler ToolBar.CreateCreditInvoiceButtonClicked, AddressOf ToolBar_CreateCreditInvoiceButtonClicked
      AddHandler ToolBar.CopyButtonClicked, AddressOf ToolBar_CopyButtonClicked
      AddHandler ToolBar.EditButtonClicked, AddressOf ToolBar_EditButtonClicked
      AddHandler ToolBar.RemoveButtonClicked, AddressOf ToolBar_RemoveButtonClicked
      AddHandler ToolBar.CreditButtonClicked, AddressOf ToolBar_CreditButtonClicked
      AddHandler ToolBar.FspButtonClicked, AddressOf ToolBar_FspButtonClicked
      AddHandler ToolBar.MoneyButtonClicked, AddressOf ToolBar_MoneyButtonClicked
      AddHandler ToolBar.PdfButtonClicked, AddressOf ToolBar_PdfButtonClicked
      AddHandler ToolBar.PrintButtonClicked, AddressOf ToolBar_PrintButtonClicked
      AddHandler ToolBar.XmlButtonClicked, AddressOf ToolBar_XmlButtonClicked
      Me.ToolBar = ToolBar
      Return ToolBar
    End Function

    Private Property ToolBar As InvoiceToolBar

    ''' <summary>
    ''' Invoices need no work on load. The empty body satisfies the interface.
    ''' </summary>
    Sub HandleLoadedEvent() Implements IEntityViewController.HandleLoadedEvent
    End Sub

    ''' <summary>
    ''' A select request is handled exactly like the edit button and opens the current invoice in
    ''' the modify controller.
    ''' </summary>
    Sub HandleSelectRequest(e As EventArgs) Implements IEntityViewController.HandleSelectRequest
      ToolBar_EditButtonClicked(e)
    End Sub

    ''' <summary>
    ''' Shows a hand cursor only where IsActionFlagSelected reports an action flag, which marks the
    ''' spot that the cell click handler reacts to.
    ''' </summary>
    Private Sub Grid_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs)
      If IsActionFlagSelected(e) Then
        Grid.Cursor = Cursors.Hand
      Else
        Grid.Cursor = Cursors.Arrow
      End If
    End Sub

    Private Sub Grid_SelectionChanged(sender As Object, e As EventArgs)
      If ToolBar IsNot Nothing Then
        Dim SelectedType As Ralvaro.Model.InvoiceType? = GetSelectedInvoiceType()
        ' Credit notes can be made only from an Invoice or Tax. With no current row or no
        ' TypeId column, the button stays disabled.
        ToolBar.CreditButton.Enabled = SelectedType.HasValue _
              AndAlso {Ralvaro.Model.InvoiceType.Invoice, Ralvaro.Model.InvoiceType.Tax}.Contains(SelectedType.Value)
      End If
    End Sub

    ''' <summary>
    ''' Returns Nothing when there is no current row, when the row is unbound, or when the bound
    ''' table has no TypeId column. Otherwise it casts the stored value to InvoiceType. The
    ''' DataRowView cast requires the grid to be bound to a DataView.
    ''' </summary>
    Private Function GetSelectedInvoiceType() As Ralvaro.Model.InvoiceType?
      If Grid.CurrentRow IsNot Nothing AndAlso Grid.CurrentRow.DataBoundItem IsNot Nothing Then
        Dim Row As DataRow = CType(Grid.CurrentRow.DataBoundItem, DataRowView).Row
        If Row.Table.Columns.Contains("TypeId") Then
          Return CType(Row("TypeId"), Ralvaro.Model.InvoiceType)
        End If
      End If
      Return Nothing
    End Function

    ''' <summary>
    ''' True only when the pointer is within the first 16 pixels of the Id cell, measured from the
    ''' cell's left edge, the bound table has an ActionCount column, and that row's ActionCount is
    ''' not null and is above zero. Header cells have negative indices and are rejected first.
    ''' Example: X = 10 in Id with ActionCount 3 gives True, while X = 20, ActionCount 0 or DBNull
    ''' gives False.
    ''' </summary>
    Private Function IsActionFlagSelected(e As DataGridViewCellMouseEventArgs) As Boolean
      If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
        If e.Location.X < 16 AndAlso Grid.Columns.Item(e.ColumnIndex).Name = "Id" AndAlso CType(Grid.Rows(e.RowIndex).DataBoundItem, DataRowView).DataView.Table.Columns.Item("ActionCount") IsNot Nothing Then
          If Not IsDBNull(CType(Grid.Rows(e.RowIndex).DataBoundItem, DataRowView).Row.Item("ActionCount")) Then
            Return Convert.ToInt32(CType(Grid.Rows(e.RowIndex).DataBoundItem, DataRowView).Row.Item("ActionCount")) > 0
          End If
        End If
      End If
      Return False
    End Function

    ''' <summary>
    ''' Called with no type, the create controller decides the invoice type. The next four handlers
    ''' preselect Invoice, Proforma, Tax or Credit.
    ''' </summary>
    Private Sub ToolBar_CreateButtonClicked(e As EventArgs)
      CreateController.Create()
    End Sub

    Private Sub ToolBar_CreateInvoiceButtonClicked(e As EventArgs)
      CreateController.Create(Ralvaro.Model.InvoiceType.Invoice)
    End Sub

    Private Sub ToolBar_CreateProformaInvoiceButtonClicked(e As EventArgs)
      CreateController.Create(Ralvaro.Model.InvoiceType.Proforma)
    End Sub

    Private Sub ToolBar_CreateTaxInvoiceButtonClicked(e As EventArgs)
      CreateController.Create(Ralvaro.Model.InvoiceType.Tax)
    End Sub

    Private Sub ToolBar_CreateCreditInvoiceButtonClicked(e As EventArgs)
      CreateController.Create(Ralvaro.Model.InvoiceType.Credit)
    End Sub

    ''' <summary>
    ''' Used only by the copy handler to build a new invoice from the selected one.
    ''' </summary>
    Private ReadOnly InvoiceFactory As New InvoiceFactory()

    ''' <summary>
    ''' Reserves a new identifier in the source invoice's IdPrefix series before the dialog opens.
    ''' The copy is added and saved only on OK, and on Cancel the context is disposed without
    ''' saving. After a save the grid is refreshed first and only then is {Id, IdPrefix} selected,
    ''' so the new row exists in the reloaded data when selection runs.
    ''' </summary>
    Private Sub ToolBar_CopyButtonClicked(e As EventArgs)
      Using Db As New RalvaroContext
        Dim Entity As Ralvaro.Platform.Database.Invoice = Helpers.AdvancedGridViewHelper.GetSelectedEntity(Of Ralvaro.Platform.Database.Invoice)("invoice", Db, Grid)
        If Entity IsNot Nothing Then
          Dim FormController As New App.Desktop.Controllers.Form.InvoiceFormController(Db)
          Dim CopyEntity As Ralvaro.Platform.Database.Invoice = InvoiceFactory.CreateByInvoice(Ralvaro.Platform.InvoiceNumberHelper.ReserveIdentifier(Entity.IdPrefix, Db), Entity.Prefix, Entity, Db)
          If FormController.ShowDialog(CopyEntity) = DialogResult.OK Then
            Db.Invoice.Add(CopyEntity)
            ' Saved through InvoiceNumberHelper, the same helper that reserved the identifier,
            ' instead of calling Db.SaveChanges directly.
            Ralvaro.Platform.InvoiceNumberHelper.SaveChanges(Db)
            RaiseEvent RefreshRequest(Me)
            PrimaryKeySelector.SelectPrimaryKey(New Object() {CopyEntity.Id, CopyEntity.IdPrefix})
          End If
        End If
      End Using
    End Sub

    Private Sub ToolBar_EditButtonClicked(e As EventArgs)
      ModifyController.Modify()
    End Sub

    Private Sub ToolBar_RemoveButtonClicked(e As EventArgs)
      RemoveController.Remove()
    End Sub

    Private Sub ToolBar_CreditButtonClicked(e As EventArgs)
      CreditCreateController.Create()
    End Sub

    ''' <summary>
    ''' Loads the selected invoices through TaskRunner with a waiting message, then asks for a file
    ''' name that defaults to today's date plus .FSP2003.xml. The handler maps the invoices to the
    ''' FSP2003 root object and serializes it as indented XML. A Nothing selection or a cancelled
    ''' save dialog ends the handler without writing anything.
    ''' </summary>
    Private Sub ToolBar_FspButtonClicked(e As EventArgs)
      Using Db As New RalvaroContext
        Dim InvoiceSelection As IEnumerable(Of Ralvaro.Platform.Database.Invoice) = TaskRunner.Execute(Of IEnumerable(Of Ralvaro.Platform.Database.Invoice))("Vyčkejte prosím...", Function() Helpers.AdvancedGridViewHelper.GetSelectedEntities(Of Ralvaro.Platform.Database.Invoice)("invoice", Db, Grid))
        If InvoiceSelection IsNot Nothing Then
          Dim FileName As String = Helper.SaveFile(New FileDialogQuery With {.FileName = String.Format("{0}.FSP2003.xml", Date.Today.ToString("yyyy-MM-dd")), .Type = FileType.Xml})
          If FileName IsNot Nothing Then
            Dim Serializer As New Xml.Serialization.XmlSerializer(GetType(Ralvaro.Platform.Integration.FSP2003.root))
            Dim Handler As New Ralvaro.Platform.Integration.FSP2003.FSP2003ExportHandler(Db)
            ' The whole document is built in memory before the file is touched, so a failed write
            ' can be retried without serializing again.
            Using Writer As New Ralvaro.Platform.Integration.Money.Utf8StringWriter()
              Dim Settings As New XmlWriterSettings() With {.Indent = True}
              Using XmlWriter As XmlWriter = Xml.XmlWriter.Create(Writer, Settings)
                Serializer.Serialize(XmlWriter, Handler.Execute(InvoiceSelection))
                ' Loops until the write succeeds or the user picks Cancel, which returns at once.
                ' Only IOException, such as a file locked by another program, is caught, and any
                ' other exception leaves the handler.
                While True
                  Try
                    IO.File.WriteAllText(FileName, Writer.ToString())
                    Exit While
                  Catch ex As IO.IOException
                    If MessageBox.Show("Ralvaro nemůže zapsat XML dokument do zadaného umístění. Zkontrolujte prosím, že máte oprávění k zápisu do cílové složky a že cílový soubor není otevřen v jiném programu.", "Chyba", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) = DialogResult.Cancel Then Return
                  End Try
                End While
              End Using
            End Using
          End If
        End If
      End Using
    End Sub

    ''' <summary>
    ''' Same flow as the FSP2003 export, but the data is mapped to MoneyData by MoneyS3ExportHandler
    ''' and the default file name ends in .money.xml.
    ''' </summary>
    Private Sub ToolBar_MoneyButtonClicked(e As EventArgs)
      Using Db As New RalvaroContext
        Dim InvoiceSelection As IEnumerable(Of Ralvaro.Platform.Database.Invoice) = TaskRunner.Execute(Of IEnumerable(Of Ralvaro.Platform.Database.Invoice))("Vyčkejte prosím...", Function() Helpers.AdvancedGridViewHelper.GetSelectedEntities(Of Ralvaro.Platform.Database.Invoice)("invoice", Db, Grid))
        If InvoiceSelection IsNot Nothing Then
          Dim FileName As String = Helper.SaveFile(New FileDialogQuery With {.FileName = String.Format("{0}.money.xml", Date.Today.ToString("yyyy-MM-dd")), .Type = FileType.XML})
          If FileName IsNot Nothing Then
            Dim Serializer As New Xml.Serialization.XmlSerializer(GetType(Ralvaro.Platform.Integration.Money.MoneyData))
            Dim Handler As New Ralvaro.Platform.Integration.Money.MoneyS3ExportHandler(Db)
            Using Writer As New Ralvaro.Platform.Integration.Money.Utf8StringWriter
              Dim Settings As New XmlWriterSettings() With {.Indent = True}
              Using XmlWriter As XmlWriter = Xml.XmlWriter.Create(Writer, Settings)
                Serializer.Serialize(XmlWriter, Handler.Execute(InvoiceSelection))
                While True
                  Try
                    IO.File.WriteAllText(FileName, Writer.ToString())
                    Exit While
                  Catch ex As IO.IOException
                    If MessageBox.Show("Ralvaro nemůže zapsat XML dokument do zadaného umístění. Zkontrolujte prosím, že máte oprávění k zápisu do cílové složky a že cílový soubor není otevřen v jiném programu.", "Chyba", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) = DialogResult.Cancel Then Return
                  End Try
                End While
              End Using
            End Using
          End If
        End If
      End Using
    End Sub

    ''' <summary>
    ''' All selected invoices go to InvoicePdfHandler in one call. Nothing happens when the
    ''' selection helper returns Nothing.
    ''' </summary>
    Private Sub ToolBar_PdfButtonClicked(e As EventArgs)
      Using Db As New RalvaroContext
        Dim Entities As List(Of Ralvaro.Platform.Database.Invoice) = Helpers.AdvancedGridViewHelper.GetSelectedEntities(Of Ralvaro.Platform.Database.Invoice)("invoice", Db, Grid)
        If Entities IsNot Nothing Then
          Dim Handler As New Controllers.Invoice.InvoicePdfHandler(Db)
          Handler.Execute(Entities)
        End If
      End Using
    End Sub

    Private Sub ToolBar_PrintButtonClicked(e As EventArgs)
      Using Db As New RalvaroContext
        ' The print controller and the selection share one context, which stays open until Print
        ' returns.
        Dim PrintController As New Controllers.Invoice.InvoicePrintController(Db)
        Dim Entities As List(Of Ralvaro.Platform.Database.Invoice) = Helpers.AdvancedGridViewHelper.GetSelectedEntities(Of Ralvaro.Platform.Database.Invoice)("invoice", Db, Grid)
        If Entities IsNot Nothing Then PrintController.Print(Entities)
      End Using
    End Sub

    ''' <summary>
    ''' Reads only the resolver's key list and never opens a database context. Keys are grouped by
    ''' their second element, the prefix, and each group's ids are joined into one GET request.
    ''' Example: keys {5,"A"}, {7,"A"}, {2,"B"} give two requests,
    ''' filter=prefix,eq,A&amp;filter=id,in,5,7 and filter=prefix,eq,B&amp;filter=id,in,2, each
    ''' followed by its own save dialog. An empty selection does nothing.
    ''' </summary>
    Private Sub ToolBar_XmlButtonClicked(e As EventArgs)
      Dim Selection As IEnumerable(Of Object()) = PrimaryKeyResolver.GetPrimaryKeyList()
      If Selection.Any() Then
        ' Grupováno podle číselné řady
        Dim PrimaryKeyGroups As IEnumerable(Of IGrouping(Of Object, Object)) = Selection.GroupBy(Function(x) x(1), Function(x) x(0))
        For Each PrimaryKeyGroup As IGrouping(Of Object, Object) In PrimaryKeyGroups
          ' The path is relative, so it depends on the base address of the shared HttpClient. The
          ' Accept header asks the service for XML.
          Using Request As New HttpRequestMessage(HttpMethod.Get, String.Format("api/invoice?filter=prefix,eq,{0}&filter=id,in,{1}", PrimaryKeyGroup.Key, String.Join(",", PrimaryKeyGroup)))
            Request.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("application/xml"))
            ' The send runs through TaskRunner and is blocked on with GetResult, so the handler
            ' stays synchronous. A failed status shows a message naming that prefix, and the loop
            ' moves on to the next group.
            Using Response As HttpResponseMessage = TaskRunner.Execute(Of HttpResponseMessage)(Function() Service.ServiceClient.Instance.HttpClient.SendAsync(Request).GetAwaiter().GetResult())
              If Not Response.IsSuccessStatusCode Then
                MessageBox.Show(String.Format("Nelze získat doklady číselné řady {0}.", PrimaryKeyGroup.Key))
              Else
                Dim FileName As String = Helper.SaveFile(New FileDialogQuery With {.FileName = String.Format("{0}_{1:yyyy-MM-dd}.xml", PrimaryKeyGroup.Key, Date.Today), .Type = FileType.Xml})
                If FileName IsNot Nothing Then
                  ' An XML declaration naming windows-1250 is prepended to the response body. The
                  ' file is then written with Encoding.Default, so the bytes match that
                  ' declaration only when Encoding.Default resolves to windows-1250.
                  Dim XmlString As String = String.Concat("<?xml version=""1.0"" encoding=""windows-1250""?>", Response.Content.ReadAsStringAsync().GetAwaiter().GetResult())
                  IO.File.WriteAllText(FileName, XmlString, System.Text.Encoding.Default)
                End If
              End If
            End Using
          End Using
        Next
      End If
    End Sub

    ''' <summary>
    ''' A click on the action flag loads the selected product, lists its cached product actions,
    ''' lets the user pick one and runs it asynchronously. The context stays open across the Await,
    ''' because the Using block ends only after the command finishes. An empty action list or a
    ''' cancelled picker does nothing.
    ''' </summary>
    Private Async Sub Grid_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
      If IsActionFlagSelected(e) Then
        Using Db As New RalvaroContext()
          Dim Entity As Product = Helpers.AdvancedGridViewHelper.GetSelectedEntity(Of Product)("product", Db, Me.Grid)
          If Entity IsNot Nothing Then
            Dim ProductsActionList As List(Of ProductAction) = (From x In Db.ProductActionCache Where x.ProductId = Entity.Id Select x.ProductAction).ToList
            If ProductsActionList.Any Then
              Dim SelectedAction As ProductAction = New Controllers.Form.Selection.ProductActionSelectionFormController().ShowDialog(ProductsActionList)
              If SelectedAction IsNot Nothing Then
                Dim CommandHandler As New Platform.Automation.ProductActionCommandHandler(Db)
                Try
                  ' The command takes a map from action to products, here one action paired with
                  ' the single selected product.
                  Await CommandHandler.ExecuteAsync(New Dictionary(Of ProductAction, IEnumerable(Of Product)) From {{SelectedAction, {Entity}}})
                Catch ex As Exception
                  ' Command errors are shown rather than rethrown, and the refresh below is raised
                  ' whether the action succeeded or failed.
                  MessageBox.Show(ex.Message, "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                RaiseEvent RefreshRequest(Me)
              End If
            End If
          End If
        End Using
      End If
    End Sub

  End Class

End Namespace
