Namespace Controls.ToolBars
Partial Class CustomerToolBar
    Inherits System.Windows.Forms.ToolStrip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
        Me.ParcelButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ParcelCreateButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParcelSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ParcelModifyButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.SellButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SellAddButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.SellSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SellDisplayButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportCsvButton = New System.Windows.Forms.ToolStripButton()
        '
        'tsbAdd
        '
        Me.tsbAdd.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.add_16x16
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(58, 22)
        Me.tsbAdd.Text = "&Přidat"
        Me.tsbAdd.ToolTipText = "Přidat záznam (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro přidání nového zákazníka do adresáře."
        '
        'tsbEdit
        '
        Me.tsbEdit.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.edit_16x16
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(66, 22)
        Me.tsbEdit.Text = "&Opravit"
        Me.tsbEdit.ToolTipText = "Opravit záznam (Alt+O)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro editaci vybraného zákazníka."
        '
        'tsbRemove
        '
        Me.tsbRemove.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.remove_16x16
        Me.tsbRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemove.Name = "tsbRemove"
        Me.tsbRemove.Size = New System.Drawing.Size(65, 22)
        Me.tsbRemove.Text = "&Smazat"
        Me.tsbRemove.ToolTipText = "Smazat záznam (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Smaže aktuálně označené záznamy."
        '
        'Separator1
        '
        '
        'ParcelButton
        '
        Me.ParcelButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParcelCreateButton, Me.ParcelSeparator, Me.ParcelModifyButton})
        Me.ParcelButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.box
        Me.ParcelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ParcelButton.Name = "ParcelButton"
        Me.ParcelButton.Text = "Zásil&ky"
        Me.ParcelButton.ToolTipText = "Zobrazí možné akce se zásilkami spojenými s označeným zákazníkem. (Alt+K)"
        '
        'ParcelCreateButton
        '
        Me.ParcelCreateButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.box_plus_16
        Me.ParcelCreateButton.Name = "ParcelCreateButton"
        Me.ParcelCreateButton.Text = "&Přidat zásilku"
        Me.ParcelCreateButton.ToolTipText = "Přidat zásilku k zákazníkovi (Alt+K+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pro v" & _
    "šechny aktuálně označené zákazníky vytvoří zásilku." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zásilky lze zobrazit kliknutím na Zobraz" & _
    "it -> Zásilky v hlavní liště programu." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ze zobrazení zásilek je mo" & _
    "žné hromadně tisknout balíkové štítky, podací lístky, ..."
        '
        'ParcelSeparator
        '
        '
        'ParcelModifyButton
        '
        Me.ParcelModifyButton.Name = "ParcelModifyButton"
        Me.ParcelModifyButton.Text = "Z&obrazit zásilky"
        Me.ParcelModifyButton.ToolTipText = "Zobrazí zásilky k označeným zákazníkům (Alt+K+O)"
        '
        'SellButton
        '
        Me.SellButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SellAddButton, Me.SellSeparator, Me.SellDisplayButton})
        Me.SellButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.cart_remove
        Me.SellButton.Text = "O&bjednávky"
        Me.SellButton.ToolTipText = "Objednávky (Alt+B)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí volby pro přidání nebo zobrazení objednávek k označeným zákaz" & _
    "níkům."
        '
        'SellAddButton
        '
        Me.SellAddButton.Text = "&Vytvořit objednávky"
        Me.SellAddButton.ToolTipText = "Vytvoří objednávky k označeným zákazníkům (Alt+B+V)"
        '
        'SellSeparator
        '
        '
        'SellDisplayButton
        '
        Me.SellDisplayButton.Text = "Z&obrazit objednávky"
        Me.SellDisplayButton.ToolTipText = "Zobrazí objednávky k označeným zákazníkům (Alt+B+O)"
        '
        'ExportCsvButton
        '
        Me.ExportCsvButton.Name = "ExportCsvButton"
        Me.ExportCsvButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.csv_16x16
        Me.ExportCsvButton.Text = "Export do &CSV"
        Me.ExportCsvButton.ToolTipText = "Export zákazníků do CSV (Alt+C)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vytvoří CSV soubor s dat" & _
    "y aktuálně vybraných zákazníků."
        '
        'CustomerToolBar
        '
        Me.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbEdit, Me.tsbRemove, Me.Separator1, Me.SellButton, Me.ParcelButton, Me.ExportCsvButton})
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbRemove As System.Windows.Forms.ToolStripButton
    Private WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ParcelButton As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents ParcelCreateButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ParcelSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ParcelModifyButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SellButton As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents SellAddButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SellSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents SellDisplayButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExportCsvButton As ToolStripButton
End Class
End Namespace
