Namespace Controls.ToolBars
Partial Class PaymentToolbar
    Inherits System.Windows.Forms.ToolStrip

    'Control overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.AddButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.AddBankButton = New System.Windows.Forms.ToolStripMenuItem
        Me.AddCashButton = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton
        Me.tsbRemove = New System.Windows.Forms.ToolStripButton
        Me.tsbPair = New System.Windows.Forms.ToolStripButton
        Me.tsbNotPair = New System.Windows.Forms.ToolStripButton
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbBalance = New System.Windows.Forms.ToolStripButton
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportButton = New System.Windows.Forms.ToolStripButton
        Me.AddButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddBankButton, Me.AddCashButton})
        Me.AddButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.add_16x16
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Text = "&Přidat"
        Me.AddBankButton.Name = "AddBankButton"
        Me.AddBankButton.Text = "&Bankovní platbu"
        Me.AddBankButton.ToolTipText = "Přidat bankovní platbu (Alt+P+B)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro přidání nové ban" & _
            "kovní platby."
        Me.AddCashButton.Name = "AddCashButton"
        Me.AddCashButton.Text = "&Hotovostní platbu"
        Me.AddCashButton.ToolTipText = "Přidat hotovostní platbu (Alt+P+H)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro přidání nové hot" & _
            "ovostní platby."
        Me.tsbEdit.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.edit_16x16
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(50, 19)
        Me.tsbEdit.Text = "&Opravit"
        Me.tsbEdit.ToolTipText = "Opravit platbu (Alt+O)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí aktuálně označenou platbu v n" & _
            "ovém okně pro možnost změny."
        Me.tsbRemove.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.remove_16x16
        Me.tsbRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemove.Name = "tsbRemove"
        Me.tsbRemove.Size = New System.Drawing.Size(49, 19)
        Me.tsbRemove.Text = "&Smazat"
        Me.tsbRemove.ToolTipText = "Smazat platbu (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Smaže aktuálně označené platby."
        Me.tsbPair.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.link_add_16
        Me.tsbPair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPair.Name = "tsbPair"
        Me.tsbPair.Size = New System.Drawing.Size(66, 22)
        Me.tsbPair.Text = "&Spárovat"
        Me.tsbPair.ToolTipText = "Spárovat platby (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Automaticky připáruje označené plat" & _
            "by k objednávkám." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Párování probíhá na základě variabilníh" & _
            "o symbolu a jména odesílatele."
        Me.tsbNotPair.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.link_delete_16
        Me.tsbNotPair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNotPair.Name = "tsbNotPair"
        Me.tsbNotPair.Size = New System.Drawing.Size(66, 22)
        Me.tsbNotPair.Text = "&Nepárovat"
        Me.tsbNotPair.ToolTipText = "Nepárovat platby (Alt+N)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vybrané platby označí atributem ""N" & _
            "epárovat""."
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Size = New System.Drawing.Size(6, 25)
        Me.tsbBalance.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.money_16x16
        Me.tsbBalance.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBalance.Name = "tsbBalance"
        Me.tsbBalance.Size = New System.Drawing.Size(66, 22)
        Me.tsbBalance.Text = "&Zůstatky"
        Me.tsbBalance.ToolTipText = "Zůstatky (Alt+Z)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí zůstatky na všech evidovaných" & _
            " účtech."
        Me.Separator2.Name = "Separator2"
        Me.Separator2.Size = New System.Drawing.Size(6, 25)
        Me.ImportButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.arrow_stop_up
        Me.ImportButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImportButton.Name = "ImportButton"
        Me.ImportButton.Size = New System.Drawing.Size(66, 22)
        Me.ImportButton.Text = "Import plateb ze souboru"
        Me.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddButton, Me.tsbEdit, Me.tsbRemove, Me.tsbPair, Me.tsbNotPair, Me.Separator1, Me.tsbBalance, Me.Separator2, Me.ImportButton})
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AddBankButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddCashButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPair As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNotPair As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbBalance As System.Windows.Forms.ToolStripButton
    Private WithEvents Separator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ImportButton As System.Windows.Forms.ToolStripButton
End Class
End Namespace
