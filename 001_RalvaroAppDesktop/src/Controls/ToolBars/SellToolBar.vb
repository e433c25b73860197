Namespace Controls.ToolBars
''' <summary>
''' Toolbar of the order module. Like the other module toolbars it only passes clicks on as events;
''' the order view controller does the work.
''' </summary>
Class SellToolBar
    Inherits System.Windows.Forms.ToolStrip

    ''' <summary>
    ''' Most events pass on only the click's EventArgs. The clicked item is dropped, so handlers
    ''' can't tell one source from another except by which event fired.
    ''' </summary>
    Public Event CreateButtonClicked(ByVal e As EventArgs)
    Public Event CopyButtonClicked(ByVal e As EventArgs)
    Public Event EditButtonClicked(ByVal e As EventArgs)
    Public Event RemoveButtonClicked(ByVal e As EventArgs)
    Public Event ActionButtonClicked(ByVal e As EventArgs)
    Public Event StatusChangeButtonClicked(ByVal e As EventArgs)
    Public Event CompleteButtonClicked(ByVal e As EventArgs)
    Public Event MergeButtonClicked(ByVal e As EventArgs)
    Public Event PrintButtonClicked(ByVal e As EventArgs)
    Public Event PrintDataGridButtonClicked(ByVal e As EventArgs)
    Public Event MailSendButtonClicked(ByVal e As EventArgs)
    Public Event MailDisplayButtonClicked(ByVal e As EventArgs)
    Public Event ParcelCreateButtonClicked(ByVal e As EventArgs)
    Public Event ParcelAddCodeButtonClicked(ByVal e As EventArgs)
    Public Event ParcelDisplayButtonClicked(ByVal e As EventArgs)
    Public Event BankPaymentCreateButtonClicked(ByVal e As EventArgs)
    Public Event CashPaymentCreateButtonClicked(ByVal e As EventArgs)
    Public Event PaymentDisplayButtonClicked(ByVal e As EventArgs)
    Public Event InvoiceCreateButtonClicked(ByVal e As EventArgs)
    Public Event ProformaInvoiceCreateButtonClicked(ByVal e As EventArgs)
    Public Event TaxInvoiceCreateButtonClicked(ByVal e As EventArgs)
    Public Event InvoiceDisplayButtonClicked(ByVal e As EventArgs)
    ''' <summary>
    ''' The two purchase events also carry the sender, which is the clicked menu item. Their items
    ''' are built directly in the constructor, not through Item, which discards the sender.
    ''' </summary>
    Public Event BuyCreateButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
    Public Event BuyDisplayButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ExportCsvButtonClicked(ByVal e As EventArgs)
    Public Event ExportXmlButtonClicked(ByVal e As EventArgs)
    Public Event ExportXlsButtonClicked(ByVal e As EventArgs)

    ''' <summary>
    ''' Only these two items are held in fields, as Friend, so other code in the assembly can still
    ''' reach them, for example to change Enabled or Visible. Every other item is reachable only
    ''' through Items.
    ''' </summary>
    Friend ReadOnly ActionButton As New ToolStripButton("Akce", My.Resources.flag)
    Friend ReadOnly InvoiceAddTaxButton As New ToolStripMenuItem("Daňový doklad k platbě")

    Public Sub New()
        MyBase.New()
        ' With a split button, ButtonClick fires only for the main part, which raises
        ' CreateButtonClicked. The arrow opens the drop-down holding the copy item.
        Dim AddButton As New ToolStripSplitButton("&Přidat", My.Resources.add_16x16)
        AddHandler AddButton.ButtonClick, Sub(s, e) RaiseEvent CreateButtonClicked(e)
        AddButton.DropDownItems.Add("Kopírovat", My.Resources.document_copy_16, Sub(s, e) RaiseEvent CopyButtonClicked(e))
        Items.Add(AddButton)
        ' The ampersand makes the next letter the Alt access key, so Alt+P, Alt+O and Alt+S reach
        ' add, edit and remove.
        Items.Add("&Opravit", My.Resources.edit_16x16, Sub(s, e) RaiseEvent EditButtonClicked(e))
        Items.Add("&Smazat", My.Resources.remove_16x16, Sub(s, e) RaiseEvent RemoveButtonClicked(e))
        Items.Add(New ToolStripSeparator)
        ' ActionButton is created by its field initializer, so its handler has to be attached here
        ' rather than passed to an Items.Add overload.
        AddHandler ActionButton.Click, Sub(s, e) RaiseEvent ActionButtonClicked(e)
        Items.Add(ActionButton)
        Items.Add("Stav", My.Resources.status_16, Sub(s, e) RaiseEvent StatusChangeButtonClicked(e))
        Items.Add("Vyřídit", My.Resources.complete_16, Sub(s, e) RaiseEvent CompleteButtonClicked(e))
        Items.Add("Sloučit", My.Resources.join_16, Sub(s, e) RaiseEvent MergeButtonClicked(e))
        Items.Add(New ToolStripSeparator)
        ' The order of the Items.Add calls sets the left-to-right order on the strip. Each Menu
        ' call's arguments set the order inside its drop-down.
        Items.Add(Menu("Tisk", My.Resources.print_16x16,
                       Item("Tisk objednávek...", Sub(e) RaiseEvent PrintButtonClicked(e)),
                       Item("Tisk seznamu", Sub(e) RaiseEvent PrintDataGridButtonClicked(e))))
        Items.Add(Menu("E-mail", My.Resources.mail_16x16,
                       Item("Odeslat...", Sub(e) RaiseEvent MailSendButtonClicked(e)),
                       Item("Zobrazit", Sub(e) RaiseEvent MailDisplayButtonClicked(e))))
        Items.Add(Menu("Zásilky", My.Resources.package_16,
                       Item("Vytvořit", Sub(e) RaiseEvent ParcelCreateButtonClicked(e)),
                       Item("Přidat podací číslo", Sub(e) RaiseEvent ParcelAddCodeButtonClicked(e)),
                       Item("Zobrazit", Sub(e) RaiseEvent ParcelDisplayButtonClicked(e))))
        Items.Add(Menu("Platby", My.Resources.money_16x16,
                       Item("Bankovní platba", Sub(e) RaiseEvent BankPaymentCreateButtonClicked(e)),
                       Item("Hotovostní platba", Sub(e) RaiseEvent CashPaymentCreateButtonClicked(e)),
                       Item("Zobrazit", Sub(e) RaiseEvent PaymentDisplayButtonClicked(e))))
        ' The tax invoice item is the held field, not an Item result, so it is wired here before
        ' Menu places it third in the invoice drop-down.
        AddHandler InvoiceAddTaxButton.Click, Sub(s, e) RaiseEvent TaxInvoiceCreateButtonClicked(e)
        Items.Add(Menu("Faktury", My.Resources.invoice,
                       Item("Faktura", Sub(e) RaiseEvent InvoiceCreateButtonClicked(e)),
                       Item("Zálohová faktura", Sub(e) RaiseEvent ProformaInvoiceCreateButtonClicked(e)),
                       InvoiceAddTaxButton,
                       Item("Zobrazit", Sub(e) RaiseEvent InvoiceDisplayButtonClicked(e))))
        Items.Add(Menu("Nákupy", My.Resources.cart_put,
                       New ToolStripMenuItem("Vytvořit nákup", Nothing, Sub(s, e) RaiseEvent BuyCreateButtonClicked(s, e)),
                       New ToolStripMenuItem("Zobrazit", Nothing, Sub(s, e) RaiseEvent BuyDisplayButtonClicked(s, e))))
        Items.Add(Menu("Export", My.Resources.export_16,
                       Item("CSV...", Sub(e) RaiseEvent ExportCsvButtonClicked(e)),
                       Item("XML...", Sub(e) RaiseEvent ExportXmlButtonClicked(e)),
                       Item("XLS...", Sub(e) RaiseEvent ExportXlsButtonClicked(e))))
    End Sub

    ''' <summary>
    ''' Adapts an Action(Of EventArgs) to the two-argument click handler by ignoring the sender. For
    ''' example, a click on "CSV..." calls Click(e), which raises ExportCsvButtonClicked(e).
    ''' </summary>
    Private Shared Function Item(Text As String, Click As Action(Of EventArgs)) As ToolStripMenuItem
        Return New ToolStripMenuItem(Text, Nothing, Sub(s, e) Click(e))
    End Function

    ''' <summary>
    ''' Taking ToolStripItem rather than ToolStripMenuItem lets prebuilt items such as
    ''' InvoiceAddTaxButton sit beside Item results. AddRange keeps the ParamArray order.
    ''' </summary>
    Private Shared Function Menu(Text As String, Image As Image, ParamArray Items As ToolStripItem()) As ToolStripDropDownButton
        Dim Button As New ToolStripDropDownButton(Text, Image)
        Button.DropDownItems.AddRange(Items)
        Return Button
    End Function

End Class
End Namespace
