Namespace Controls.ToolBars
Partial Class ParcelToolBar
    Inherits System.Windows.Forms.ToolStrip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbRemove = New System.Windows.Forms.ToolStripButton()
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintButton = New System.Windows.Forms.ToolStripButton()
        Me.ExportButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TemplateExportButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CzechPostExportButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.PplExportButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.CzechPostButton = New System.Windows.Forms.ToolStripButton()
        Me.SuspendLayout()
        '
        'tsbAdd
        '
        Me.tsbAdd.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.add_16x16
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(58, 22)
        Me.tsbAdd.Text = "&Přidat"
        Me.tsbAdd.ToolTipText = "Přidat tiskovou položku (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okn" &
    "o pro přidání nové tiskové položky do systému."
        '
        'tsbEdit
        '
        Me.tsbEdit.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.edit_16x16
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(66, 22)
        Me.tsbEdit.Text = "&Opravit"
        Me.tsbEdit.ToolTipText = "Opravit tiskovou položku (Alt+O)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí aktuáln" &
    "ě označenou tiskovou položku pro možnost její editace."
        '
        'tsbRemove
        '
        Me.tsbRemove.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.remove_16x16
        Me.tsbRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemove.Name = "tsbRemove"
        Me.tsbRemove.Size = New System.Drawing.Size(65, 22)
        Me.tsbRemove.Text = "&Smazat"
        Me.tsbRemove.ToolTipText = "Smazat tiskovou položku (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Odstraní aktu" &
    "álně označené tiskové položky."
        '
        'tsbPrint
        '
        Me.PrintButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.print_16x16
        Me.PrintButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintButton.Name = "tsbPrint"
        Me.PrintButton.Size = New System.Drawing.Size(57, 22)
        Me.PrintButton.Text = "&Tisk"
        Me.PrintButton.ToolTipText = "Tisk"
        Me.PrintButton.ToolTipText = "Tisk (Alt+T)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí možnosti tisku aktuálně" &
    " označených položek."
        '
        'Separator1
        '
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Size = New System.Drawing.Size(6, 25)
        '
        'ExportButton
        '
        Me.ExportButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TemplateExportButton, Me.Separator2, Me.CzechPostExportButton, Me.PplExportButton})
        Me.ExportButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.export_16
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Text = "&Export"
        Me.ExportButton.ToolTipText = "Exportovat zásilky (Alt+E)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí možnosti expor" &
    "tu označených zásilek."
        '
        'TemplateExportButton
        '
        Me.TemplateExportButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.csv_16x16
        Me.TemplateExportButton.Name = "TemplateExportButton"
        Me.TemplateExportButton.Text = "Export do &CSV"
        Me.TemplateExportButton.ToolTipText = "Exportovat do CSV (Alt+E+C)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exportuje označené" &
    " zásilky do souboru ve formátu CSV dle zvolené šablony."
        '
        'CzechPostExportButton
        '
        Me.CzechPostExportButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.czech_post
        Me.CzechPostExportButton.Name = "CzechPostExportButton"
        Me.CzechPostExportButton.Text = "Č&eská Pošta"
        Me.CzechPostExportButton.ToolTipText = "Exportovat pro Českou Poštu(Alt+E+E)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exportuje " &
    "označené zásilky do souboru ve formátu CSV vyžadovaném Českou Poštou."
        '
        'PplExportButton
        '
        Me.PplExportButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.ppl
        Me.PplExportButton.Name = "PplExportButton"
        Me.PplExportButton.Text = "&PPL"
        Me.PplExportButton.ToolTipText = "Exportovat pro PPL (Alt+E+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exportuje označen" &
    "é zásilky do souboru ve formátu CSV vyžadovaném PPL."
        '
        'CzechPostButton
        '
        Me.CzechPostButton.Text = "Po&dání Online"
        Me.CzechPostButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.czechpost_onlineposting.ToBitmap()
        '
        'ParcelToolBar
        '
        Me.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbEdit, Me.tsbRemove, Me.Separator1, Me.PrintButton, Me.ExportButton, Me.CzechPostButton})
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbRemove As System.Windows.Forms.ToolStripButton
    Private WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents PrintButton As ToolStripButton
    Private WithEvents ExportButton As ToolStripDropDownButton
    Private WithEvents TemplateExportButton As ToolStripMenuItem
    Private WithEvents Separator2 As ToolStripSeparator
    Private WithEvents CzechPostExportButton As ToolStripMenuItem
    Private WithEvents PplExportButton As ToolStripMenuItem
    Friend WithEvents CzechPostButton As ToolStripButton
End Class
End Namespace
