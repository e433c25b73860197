Namespace Controls.ToolBars
Partial Class ProductToolBar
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tsbAdd = New System.Windows.Forms.ToolStripSplitButton
        Me.tsbCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton
        Me.tsbRemove = New System.Windows.Forms.ToolStripButton
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintButton = New System.Windows.Forms.ToolStripButton
        Me.tsbMerge = New System.Windows.Forms.ToolStripButton
        Me.ExportButton = New System.Windows.Forms.ToolStripButton
        Me.SummaryButton = New System.Windows.Forms.ToolStripButton
        Me.SellButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.SellCreateButton = New System.Windows.Forms.ToolStripMenuItem
        Me.SellSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.SellDisplayButton = New System.Windows.Forms.ToolStripMenuItem
        Me.BuyButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.BuyCreateButton = New System.Windows.Forms.ToolStripMenuItem
        Me.BuySeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BuyDisplayButton = New System.Windows.Forms.ToolStripMenuItem
        Me.SuspendLayout()
        '
        'tsbAdd
        '
        Me.tsbAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbCopy})
        Me.tsbAdd.Image = My.Resources.Resources.add_16x16
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(58, 22)
        Me.tsbAdd.Text = "&Přidat"
        Me.tsbAdd.ToolTipText = "Přidat produkt (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro př" & _
            "idání nového produktu do systému."
        '
        'tsbCopy
        '
        Me.tsbCopy.Image = My.Resources.Resources.document_copy_16
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Size = New System.Drawing.Size(152, 22)
        Me.tsbCopy.Text = "Kopírovat"
        Me.tsbCopy.ToolTipText = "Otevře okno pro přidání nového produktu do systému." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N" & _
            "ový produkt bude kopií aktuálně označeného."
        '
        'tsbEdit
        '
        Me.tsbEdit.Image = My.Resources.Resources.edit_16x16
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(50, 19)
        Me.tsbEdit.Text = "&Opravit"
        Me.tsbEdit.ToolTipText = "Opravit produkt (Alt+O)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobraz" & _
            "í aktuálně označený produkt pro možnost jeho editace."
        '
        'tsbRemove
        '
        Me.tsbRemove.Image = My.Resources.Resources.remove_16x16
        Me.tsbRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemove.Name = "tsbRemove"
        Me.tsbRemove.Size = New System.Drawing.Size(49, 19)
        Me.tsbRemove.Text = "&Smazat"
        Me.tsbRemove.ToolTipText = "Smazat produkt (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Smaže aktuálně " & _
            "označené produkty."
        '
        'Separator1
        '
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Size = New System.Drawing.Size(6, 25)
        '
        'PrintButton
        '
        Me.PrintButton.Image = My.Resources.Resources.print_16x16
        Me.PrintButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(57, 22)
        Me.PrintButton.Text = "&Tisk"
        Me.PrintButton.ToolTipText = "Tisk"
        Me.PrintButton.ToolTipText = "Tisk (Alt+T)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí možnosti t" & _
            "isku aktuálně označených položek."
        '
        'tsbMerge
        '
        Me.tsbMerge.Image = My.Resources.Resources.join_16
        Me.tsbMerge.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMerge.Name = "tsbMerge"
        Me.tsbMerge.Size = New System.Drawing.Size(63, 22)
        Me.tsbMerge.Text = "S&loučit"
        Me.tsbMerge.ToolTipText = "Sloučit produkty (Alt+L)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Označe" & _
            "né produkty sloučí do jednoho." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Výsledný produkt bude obsad" & _
            "hovat všechny nákupy, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "prodeje a reklamace sloučených p" & _
            "roduktů."
        '
        'ExportButton
        '
        Me.ExportButton.Image = My.Resources.Resources.export_16
        Me.ExportButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Size = New System.Drawing.Size(101, 22)
        Me.ExportButton.Text = "&Export"
        Me.ExportButton.ToolTipText = "Export do souboru (Alt+E)"
        '
        'SummaryButton
        '
        Me.SummaryButton.Image = My.Resources.Resources.chart
        Me.SummaryButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SummaryButton.Name = "SummaryButton"
        Me.SummaryButton.Size = New System.Drawing.Size(101, 22)
        Me.SummaryButton.Text = "So&uhrn"
        Me.SummaryButton.ToolTipText = "Souhrn (Alt+U)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí souhr" & _
            "nné informace o označeném zboží."
        '
        'SellButton
        '
        Me.SellButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SellCreateButton, Me.SellSeparator, Me.SellDisplayButton})
        Me.SellButton.Image = My.Resources.Resources.cart_remove
        Me.SellButton.Text = "O&bjednávky"
        Me.SellButton.ToolTipText = "Objednávky (Alt+B)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí vol" & _
            "by pro přidání nebo zobrazení objednávek k označenému zboží."
        '
        'SellCreateButton
        '
        Me.SellCreateButton.Text = "&Vytvořit objednávky"
        Me.SellCreateButton.ToolTipText = "Vytvoří objednávky k označenému zboží (Alt+B+V)"
        '
        'SellDisplayButton
        '
        Me.SellDisplayButton.Text = "Z&obrazit objednávky"
        Me.SellDisplayButton.ToolTipText = "Zobrazí objednávky k označenému zboží (Alt+B+O)"
        '
        'BuyButton
        '
        Me.BuyButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuyCreateButton, Me.BuySeparator, Me.BuyDisplayButton})
        Me.BuyButton.Image = My.Resources.Resources.cart_put
        Me.BuyButton.Text = "&Nákupy"
        Me.BuyButton.ToolTipText = "Nákupy (Alt+N)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí volby pr" & _
            "o přidání nebo zobrazení nákupů k označenému zboží."
        '
        'BuyCreateButton
        '
        Me.BuyCreateButton.Text = "&Vytvořit nákupy"
        Me.BuyCreateButton.ToolTipText = "Vytvoří nákupy k označenému zboží (Alt+N+V)"
        '
        'BuyDisplayButton
        '
        Me.BuyDisplayButton.Text = "Z&obrazit nákupy"
        Me.BuyDisplayButton.ToolTipText = "Zobrazí nákupy k označenému zboží (Alt+N+O)"
        '
        'Ralvaro.App.Desktop.Controls.ToolBars.ProductToolBar
        '
        Me.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbEdit, Me.tsbRemove, Me.Separator1, Me.PrintButton, Me.SellButton, Me.BuyButton, Me.Separator2, Me.tsbMerge, Me.ExportButton, Me.SummaryButton})
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents tsbAdd As System.Windows.Forms.ToolStripSplitButton
    Private WithEvents tsbCopy As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbRemove As System.Windows.Forms.ToolStripButton
    Private WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Separator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents PrintButton As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbMerge As System.Windows.Forms.ToolStripButton
    Private WithEvents ExportButton As System.Windows.Forms.ToolStripButton
    Private WithEvents SummaryButton As System.Windows.Forms.ToolStripButton
    Private WithEvents SellButton As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents SellCreateButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SellSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents SellDisplayButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BuyButton As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents BuyCreateButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BuySeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents BuyDisplayButton As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
