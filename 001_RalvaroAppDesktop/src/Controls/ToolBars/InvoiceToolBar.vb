Namespace Controls.ToolBars
''' <summary>
''' Toolbar of the invoice module: forwards each item's click as its own event with the original
''' EventArgs, like the other module toolbars.
''' </summary>
Friend Class InvoiceToolBar
    Inherits System.Windows.Forms.ToolStrip

    ''' <summary>
    ''' Handlers get only the EventArgs of the clicked item, not the sender, so a listener cannot
    ''' tell from the call which item or toolbar raised it; each item has its own event instead.
    ''' </summary>
    Public Delegate Sub ButtonClickedEventHandler(ByVal e As System.EventArgs)

    ''' <summary>
    ''' Raised only from the handler of AddButton's ButtonClick event, not its Click, so the
    ''' separate items below cover the other create choices.
    ''' </summary>
    Public Event CreateButtonClicked As ButtonClickedEventHandler
    ''' <summary>
    ''' Each of these four is raised by its own item, one item per event.
    ''' </summary>
    Public Event CreateInvoiceButtonClicked As ButtonClickedEventHandler
    Public Event CreateProformaInvoiceButtonClicked As ButtonClickedEventHandler
    Public Event CreateTaxInvoiceButtonClicked As ButtonClickedEventHandler
    Public Event CreateCreditInvoiceButtonClicked As ButtonClickedEventHandler
    Public Event CopyButtonClicked As ButtonClickedEventHandler
    Public Event EditButtonClicked As ButtonClickedEventHandler
    Public Event RemoveButtonClicked As ButtonClickedEventHandler
    Public Event CreditButtonClicked As ButtonClickedEventHandler
    Public Event PrintButtonClicked As ButtonClickedEventHandler
    Public Event PdfButtonClicked As ButtonClickedEventHandler
    Public Event MoneyButtonClicked As ButtonClickedEventHandler
    Public Event FspButtonClicked As ButtonClickedEventHandler
    Public Event XmlButtonClicked As ButtonClickedEventHandler

    ''' <summary>
    ''' InitializeComponent creates the items that the Handles clauses below listen to; handlers are
    ''' attached as each field is assigned there, so no event fires before this call.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' The button part of Add creates a document of the first prefix's type; the drop-down picks
    ''' the type.
    ''' </summary>
    Private Sub AddButton_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddButton.ButtonClick
        ' The EventArgs is passed on unchanged, as in every handler in this class.
        RaiseEvent CreateButtonClicked(e)
    End Sub

    Private Sub AddInvoiceButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddInvoiceButton.Click
        RaiseEvent CreateInvoiceButtonClicked(e)
    End Sub

    Private Sub AddProformaButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddProformaButton.Click
        RaiseEvent CreateProformaInvoiceButtonClicked(e)
    End Sub

    Private Sub AddTaxButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddTaxButton.Click
        RaiseEvent CreateTaxInvoiceButtonClicked(e)
    End Sub

    ''' <summary>
    ''' This adds a credit document from the drop-down; CreditButton below raises a different event,
    ''' CreditButtonClicked.
    ''' </summary>
    Private Sub AddCreditButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddCreditButton.Click
        RaiseEvent CreateCreditInvoiceButtonClicked(e)
    End Sub

    Private Sub CopyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyButton.Click
        RaiseEvent CopyButtonClicked(e)
    End Sub

    Private Sub EditButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditButton.Click
        RaiseEvent EditButtonClicked(e)
    End Sub

    Private Sub RemoveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        RaiseEvent RemoveButtonClicked(e)
    End Sub

    ''' <summary>
    ''' Kept apart from AddCreditButton: listeners of CreateCreditInvoiceButtonClicked do not hear
    ''' this click.
    ''' </summary>
    Private Sub CreditButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreditButton.Click
        RaiseEvent CreditButtonClicked(e)
    End Sub

    ''' <summary>
    ''' Print and PDF clicks raise separate events, so each listener decides on its own what it
    ''' outputs.
    ''' </summary>
    Private Sub PrintButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        RaiseEvent PrintButtonClicked(e)
    End Sub

    Private Sub PdfButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PdfButton.Click
        RaiseEvent PdfButtonClicked(e)
    End Sub

    Private Sub MoneyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoneyButton.Click
        RaiseEvent MoneyButtonClicked(e)
    End Sub

    Private Sub FspButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FspButton.Click
        RaiseEvent FspButtonClicked(e)
    End Sub

    ''' <summary>
    ''' Last of the forwarders; an item added in the designer needs its own event and a handler like
    ''' these before anything outside the toolbar hears it.
    ''' </summary>
    Private Sub XmlButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles XmlButton.Click
        RaiseEvent XmlButtonClicked(e)
    End Sub

End Class
End Namespace
