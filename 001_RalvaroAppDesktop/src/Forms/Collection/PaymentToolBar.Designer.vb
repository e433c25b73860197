Namespace Forms.Collection
	<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
	Partial Class PaymentToolBar
    Inherits System.Windows.Forms.ToolStrip

    'Odkládaný objekt (Dispose) uvolňuje prostředky, které jsou použity v komponentě z hlediska IDisposable.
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

    'Vyžadováno návrhářem komponent
    Private components As System.ComponentModel.IContainer

    'POZNÁMKA: následující procedura je nutná pro návrháře komponent
    'Lze to upravit pomocí návrháře komponent
    'Neupravujte to pomocí editoru kódu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.AddButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.AddBankButton = New System.Windows.Forms.ToolStripMenuItem
        Me.AddCashButton = New System.Windows.Forms.ToolStripMenuItem
        Me.AddChooseButton = New System.Windows.Forms.ToolStripMenuItem
        Me.AddSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.EditButton = New System.Windows.Forms.ToolStripButton
        Me.RemoveButton = New System.Windows.Forms.ToolStripButton
        '
        'AddButton
        '
        Me.AddButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddBankButton, Me.AddCashButton, Me.AddSeparator, Me.AddChooseButton})
        Me.AddButton.Image = My.Resources.Resources.add_16x16
        Me.AddButton.Text = "&Přidat"
        '
        'AddBankButton
        '
        Me.AddBankButton.Text = "&Bankovní platbu"
        Me.AddBankButton.ToolTipText = "Přidat bankovní platbu (Alt+P+B)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro přidání nové " & _
            "bankovní platby k aktuální objednávce."
        '
        'AddCashButton
        '
        Me.AddCashButton.Text = "&Hotovostní platbu"
        Me.AddCashButton.ToolTipText = "Přidat hotovostní platbu (Alt+P+H)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro přidání nové " & _
            "hotovostní platby k aktuální objednávce."
        '
        'AddChooseButton
        '
        Me.AddChooseButton.Text = "&Vybrat existující"
        Me.AddChooseButton.ToolTipText = "Vybrat existujcí platbu (Alt+P+V)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro výběr " & _
            "existující platby, která bude řiřazena k této objednávce."
        '
        'AddSeparator
        '
        '
        'EditButton
        '
        Me.EditButton.Image = My.Resources.Resources.edit_16x16
        Me.EditButton.Text = "&Opravit"
        Me.EditButton.ToolTipText = "Opravit platbu (Alt+O)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro editaci vybrané " & _
            "platby."
        '
        'RemoveButton
        '
        Me.RemoveButton.Image = My.Resources.Resources.remove_16x16
        Me.RemoveButton.Text = "&Smazat"
        Me.RemoveButton.ToolTipText = "Smazat platbu (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Odebere označenou platbu z faktury, pl" & _
            "atba zůstane v systému jako nespárovaná."
        '
        'PaymentToolBar
        '
        Me.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddButton, Me.EditButton, Me.RemoveButton})
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents AddButton As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents AddBankButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AddCashButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AddChooseButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AddSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveButton As System.Windows.Forms.ToolStripButton
End Class
End Namespace
