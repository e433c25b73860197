Namespace Forms.Collection
Partial Class InvoiceToolBar
    Inherits System.Windows.Forms.ToolStrip

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private WithEvents AddButton As System.Windows.Forms.ToolStripButton
    Private WithEvents AddDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents AddInvoiceButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AddProformaButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddTaxButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AddCreditButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveButton As System.Windows.Forms.ToolStripButton
    Private WithEvents SeparatorA As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PdfButton As System.Windows.Forms.ToolStripButton
    Private WithEvents SeparatorB As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CreditButton As System.Windows.Forms.ToolStripButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.AddButton = New System.Windows.Forms.ToolStripButton()
        Me.AddDropDownButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AddInvoiceButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddProformaButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddTaxButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddCreditButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditButton = New System.Windows.Forms.ToolStripButton()
        Me.RemoveButton = New System.Windows.Forms.ToolStripButton()
        Me.SeparatorA = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintButton = New System.Windows.Forms.ToolStripButton()
        Me.PdfButton = New System.Windows.Forms.ToolStripButton()
        Me.SeparatorB = New System.Windows.Forms.ToolStripSeparator()
        Me.CreditButton = New System.Windows.Forms.ToolStripButton()
        '
        'AddButton
        '
        Me.AddButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.add_16x16
        Me.AddButton.Text = "&Přidat"
        Me.AddButton.ToolTipText = "Přidat fakturu (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí volby pro přidání nové faktury k aktuální objednávce."
        '
        'AddDropDownButton
        '
        Me.AddDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddInvoiceButton, Me.AddProformaButton, Me.AddTaxButton, Me.AddCreditButton})
        Me.AddDropDownButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.add_16x16
        Me.AddDropDownButton.Text = "&Přidat"
        Me.AddDropDownButton.ToolTipText = "Přidat fakturu (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí volby pro přidání nové faktury k aktuální objednávce."
        '
        'AddInvoiceButton
        '
        Me.AddInvoiceButton.Text = "&Fakturu"
        Me.AddInvoiceButton.ToolTipText = "Přidat fakturu (Alt+P+F)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro přidání nové faktury k aktuální objednávce."
        '
        'AddProformaButton
        '
        Me.AddProformaButton.Text = "&Zálohovou fakturu"
        Me.AddProformaButton.ToolTipText = "Přidat zálohovou fakturu (Alt+P+Z)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro přidání nové zálohové faktury k aktuální objednávce."
        '
        'AddTaxButton
        '
        Me.AddTaxButton.Text = "&Daňový doklad"
        Me.AddTaxButton.ToolTipText = "Přidat daňový doklad (Alt+P+D)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro přidání nového daňového dokladu k aktuální objednávce."
        '
        'AddCreditButton
        '
        Me.AddCreditButton.Text = "Do&bropis"
        Me.AddCreditButton.ToolTipText = "Přidat dobropis (Alt+P+B)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro přidání nového dobropisu k aktuální objednávce."
        '
        'EditButton
        '
        Me.EditButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.edit_16x16
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Text = "&Opravit"
        Me.EditButton.ToolTipText = "Opravit fakturu (Alt+O)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro editaci vybrané faktury."
        '
        'RemoveButton
        '
        Me.RemoveButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.remove_16x16
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Text = "&Smazat"
        Me.RemoveButton.ToolTipText = "Smazat fakturu (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Kompletně smaže označenou fakturu."
        '
        'PrintButton
        '
        Me.PrintButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.print_16x16
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Text = "&Tisk"
        Me.PrintButton.ToolTipText = "Zobrazí možnosti tisku označených faktur. (Alt+T)"
        '
        'PdfButton
        '
        Me.PdfButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.pdf
        Me.PdfButton.Name = "PdfButton"
        Me.PdfButton.Text = "P&DF"
        Me.PdfButton.ToolTipText = "Export do PDF (Alt+T)"
        '
        'CreditButton
        '
        Me.CreditButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.document_minus
        Me.CreditButton.Name = "CreditButton"
        Me.CreditButton.Text = "Do&bropis"
        Me.CreditButton.ToolTipText = "Otevře okno pro vystavení dobropisu k označenému dokladu. (Alt+B)"
        '
        'InvoiceToolBar
        '
        Me.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddButton, Me.AddDropDownButton, Me.EditButton, Me.RemoveButton, Me.SeparatorA, Me.PrintButton, Me.PdfButton, Me.SeparatorB, Me.CreditButton})
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
