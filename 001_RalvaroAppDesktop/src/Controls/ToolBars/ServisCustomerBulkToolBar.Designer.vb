Namespace Controls.ToolBars
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServisCustomerBulkToolBar
    Inherits System.Windows.Forms.ToolStrip

    'Component overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbRemove = New System.Windows.Forms.ToolStripButton()
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbEmail = New System.Windows.Forms.ToolStripButton()
        Me.ParcelButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ParcelCreateButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParcelBarcodeButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParcelSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ParcelModifyButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbComplete = New System.Windows.Forms.ToolStripButton()
        Me.tsbExportCsv = New System.Windows.Forms.ToolStripButton()
        Me.SuspendLayout()
        '
        'tsbAdd
        '
        Me.tsbAdd.Image = My.Resources.Resources.add_16x16
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(58, 22)
        Me.tsbAdd.Text = "&Přidat"
        Me.tsbAdd.ToolTipText = "Přidat reklamaci (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro přidání nové reklamace do " &
    "systému."
        '
        'tsbEdit
        '
        Me.tsbEdit.Image = My.Resources.Resources.edit_16x16
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(66, 22)
        Me.tsbEdit.Text = "&Opravit"
        Me.tsbEdit.ToolTipText = "Opravit reklamaci (Alt+O)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí aktuálně označenou reklamaci v nov" &
    "ém okně pro možnost změny."
        '
        'tsbRemove
        '
        Me.tsbRemove.Image = My.Resources.Resources.remove_16x16
        Me.tsbRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemove.Name = "tsbRemove"
        Me.tsbRemove.Size = New System.Drawing.Size(65, 22)
        Me.tsbRemove.Text = "&Smazat"
        Me.tsbRemove.ToolTipText = "Smazat reklamaci (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Smaže aktuálně označené reklamace."
        '
        'Separator1
        '
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbPrint
        '
        Me.tsbPrint.Image = My.Resources.Resources.print_16x16
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(57, 22)
        Me.tsbPrint.Text = "&Tisk"
        Me.tsbPrint.ToolTipText = "Tisk reklamace (Alt+T)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí možnosti tisku aktuálně označených" &
    " reklamací."
        '
        'tsbEmail
        '
        Me.tsbEmail.Image = My.Resources.Resources.mail_16x16
        Me.tsbEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEmail.Name = "tsbEmail"
        Me.tsbEmail.Size = New System.Drawing.Size(99, 22)
        Me.tsbEmail.Text = "Odeslat &email"
        Me.tsbEmail.ToolTipText = "Odeslat email (Alt+E)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "K vybraným reklamacím odešle email dle zvol" &
    "ené šablony."
        '
        'ParcelButton
        '
        Me.ParcelButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParcelCreateButton, Me.ParcelBarcodeButton, Me.ParcelSeparator, Me.ParcelModifyButton})
        Me.ParcelButton.Image = My.Resources.Resources.box
        Me.ParcelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ParcelButton.Name = "ParcelButton"
        Me.ParcelButton.Text = "Zásil&ky"
        Me.ParcelButton.ToolTipText = "Zobrazí možné akce se zásilkami spojenými s označenou reklamací. (Alt+K)"
        '
        'ParcelCreateButton
        '
        Me.ParcelCreateButton.Image = My.Resources.Resources.box_plus_16
        Me.ParcelCreateButton.Name = "ParcelCreateButton"
        Me.ParcelCreateButton.Text = "&Přidat zásilku"
        Me.ParcelCreateButton.ToolTipText = "Přidat zásilku k objednávce (Alt+K+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pro všechny aktuálně označené r" &
    "eklamace vytvoří zásilku." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zásilky lze zobrazit kliknutím na Zobrazit ->" &
    " Zásilky v hlavní liště programu." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ze zobrazení zásilek je možné hromadně " &
    "tisknout balíkové štítky, podací lístky, ..."
        '
        'ParcelBarcodeButton
        '
        Me.ParcelBarcodeButton.Image = My.Resources.Resources.barcode_plus_16
        Me.ParcelBarcodeButton.Name = "ParcelBarcodeAddButton"
        Me.ParcelBarcodeButton.Text = "Přidat čá&rový kód"
        Me.ParcelBarcodeButton.ToolTipText = "Přidat čárový kód k zásilce objednávky (Alt+K+R)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí formulář pro zadání" &
    " čárového kódu k zásilkám evidovaným k reklamaci."
        '
        'ParcelModifyButton
        '
        Me.ParcelModifyButton.Name = "ParcelModifyButton"
        Me.ParcelModifyButton.Text = "Z&obrazit zásilky"
        Me.ParcelModifyButton.ToolTipText = "Zobrazí zásilky k označeným reklamacím (Alt+K+O)"
        '
        'tsbComplete
        '
        Me.tsbComplete.Image = My.Resources.Resources.complete_16
        Me.tsbComplete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbComplete.Name = "tsbComplete"
        Me.tsbComplete.Size = New System.Drawing.Size(45, 22)
        Me.tsbComplete.Text = "&Vyřídit"
        Me.tsbComplete.ToolTipText = "Vyřídit reklamace (Alt+V)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Změní stav označených reklamací dle nasta" &
    "vení, informuje " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "zákazníka emailem a vymaže odpovídající tiskové polo" &
    "žky."
        '
        'tsbExportCsv
        '
        Me.tsbExportCsv.Image = My.Resources.Resources.csv_16x16
        Me.tsbExportCsv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportCsv.Name = "tsbExportCsv"
        Me.tsbExportCsv.Size = New System.Drawing.Size(23, 22)
        Me.tsbExportCsv.Text = "Export do &CSV"
        Me.tsbExportCsv.ToolTipText = "Export do CSV (Alt+C)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exportuje vybrané reklamace do CSV souboru" &
    ", dle nastavení programu."
        '
        'ServisCustomerBulkToolBar
        '
        Me.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbEdit, Me.tsbRemove, Me.Separator1, Me.tsbPrint, Me.tsbEmail, Me.ParcelButton, Me.tsbComplete, Me.tsbExportCsv})
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEmail As System.Windows.Forms.ToolStripButton
    Private WithEvents ParcelButton As ToolStripDropDownButton
    Private WithEvents ParcelCreateButton As ToolStripMenuItem
    Private WithEvents ParcelBarcodeButton As ToolStripMenuItem
    Private WithEvents ParcelSeparator As ToolStripSeparator
    Private WithEvents ParcelModifyButton As ToolStripMenuItem
    Friend WithEvents tsbComplete As ToolStripButton
    Friend WithEvents tsbExportCsv As ToolStripButton
End Class
End Namespace
