Namespace Controls.ToolBars
Partial Class InvoiceToolBar
    Inherits System.Windows.Forms.ToolStrip

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.AddButton = New System.Windows.Forms.ToolStripSplitButton
        Me.AddInvoiceButton = New System.Windows.Forms.ToolStripMenuItem
        Me.AddProformaButton = New System.Windows.Forms.ToolStripMenuItem
        Me.AddTaxButton = New System.Windows.Forms.ToolStripMenuItem
        Me.AddCreditButton = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyButton = New System.Windows.Forms.ToolStripButton
        Me.EditButton = New System.Windows.Forms.ToolStripButton
        Me.RemoveButton = New System.Windows.Forms.ToolStripButton
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CreditButton = New System.Windows.Forms.ToolStripButton
        Me.PrintButton = New System.Windows.Forms.ToolStripButton
        Me.PdfButton = New System.Windows.Forms.ToolStripButton
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExportButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.MoneyButton = New System.Windows.Forms.ToolStripMenuItem
        Me.FspButton = New System.Windows.Forms.ToolStripMenuItem
        Me.XmlButton = New System.Windows.Forms.ToolStripMenuItem
        Me.AddButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddInvoiceButton, Me.AddProformaButton, Me.AddTaxButton, Me.AddCreditButton})
        Me.AddButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.add_16x16
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Text = "&Přidat"
        Me.AddInvoiceButton.Name = "AddInvoiceButton"
        Me.AddInvoiceButton.Text = "&Fakturu"
        Me.AddProformaButton.Name = "AddProformaButton"
        Me.AddProformaButton.Text = "&Zálohovou fakturu"
        Me.AddTaxButton.Name = "AddTaxButton"
        Me.AddTaxButton.Text = "&Daňový doklad"
        Me.AddCreditButton.Name = "AddCreditButton"
        Me.AddCreditButton.Text = "Do&bropis"
        Me.CopyButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.document_copy_16
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Text = "&Kopírovat"
        Me.EditButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.edit_16x16
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Text = "&Opravit"
        Me.RemoveButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.remove_16x16
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Text = "&Smazat"
        Me.Separator1.Name = "Separator1"
        Me.CreditButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.arrow_turn_left_16
        Me.CreditButton.Name = "CreditButton"
        Me.CreditButton.Text = "Do&bropis"
        Me.CreditButton.Enabled = False
        Me.PrintButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.print_16x16
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Text = "&Tisk"
        Me.PdfButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.pdf
        Me.PdfButton.Name = "PdfButton"
        Me.PdfButton.Text = "P&DF"
        Me.Separator2.Name = "Separator2"
        Me.ExportButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MoneyButton, Me.FspButton, Me.XmlButton})
        Me.ExportButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.export_16
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Text = "&Export"
        Me.MoneyButton.Name = "MoneyButton"
        Me.MoneyButton.Text = "Money S3 (XML)"
        Me.FspButton.Name = "FspButton"
        Me.FspButton.Text = "FSP2003 (XML)"
        Me.XmlButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.export_xml_16
        Me.XmlButton.Name = "XmlButton"
        Me.XmlButton.Text = "XML číselné řady"
        Me.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddButton, Me.CopyButton, Me.EditButton, Me.RemoveButton, Me.Separator1, Me.CreditButton, Me.PrintButton, Me.PdfButton, Me.Separator2, Me.ExportButton})
        Me.ResumeLayout(False)
    End Sub
    Private WithEvents AddButton As System.Windows.Forms.ToolStripSplitButton
    Private WithEvents AddInvoiceButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AddProformaButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AddTaxButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AddCreditButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CopyButton As System.Windows.Forms.ToolStripButton
    Private WithEvents EditButton As System.Windows.Forms.ToolStripButton
    Private WithEvents RemoveButton As System.Windows.Forms.ToolStripButton
    Private WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CreditButton As System.Windows.Forms.ToolStripButton
    Private WithEvents PrintButton As System.Windows.Forms.ToolStripButton
    Private WithEvents PdfButton As System.Windows.Forms.ToolStripButton
    Private WithEvents Separator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ExportButton As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents MoneyButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FspButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents XmlButton As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
