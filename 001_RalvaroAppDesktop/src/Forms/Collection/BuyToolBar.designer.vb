Namespace Forms.Collection
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class BuyToolBar
    Inherits System.Windows.Forms.ToolStrip

    'Tato metoda je vyžadována pro Návrháře formulářů systému Windows
    Private components As System.ComponentModel.IContainer

    'Poznámka: Následující postup je vyžadován pro Návrháře formulářů systému Windows
    'Lze jej upravit v Návrháři formulářů systému Windows.  
    'Neupravovat v editoru kódu.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.AddButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.CopyButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditButton = New System.Windows.Forms.ToolStripButton()
        Me.RemoveButton = New System.Windows.Forms.ToolStripButton()
        '
        'AddButton
        '
        Me.AddButton.DropDownItems.Add(Me.CopyButton)
        Me.AddButton.Image = My.Resources.Resources.add_16x16
        Me.AddButton.Text = "&Přidat"
        Me.AddButton.ToolTipText = "Přidat nákup (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "Otevře okno pro přidání nového nákupu k aktuálnímu zboží."
        '
        'CopyButton
        '
        Me.CopyButton.Image = My.Resources.Resources.document_copy_16
        Me.CopyButton.Text = "&Kopírovat"
        Me.CopyButton.ToolTipText = "Kopírovat nákup" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "Zkopíruje aktuálně vytvořený nákup."
        '
        'EditButton
        '
        Me.EditButton.Image = My.Resources.Resources.edit_16x16
        Me.EditButton.Text = "&Opravit"
        Me.EditButton.ToolTipText = "Opravit nákup (Alt+O)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "Otevře okno pro editaci vybraného nákupu."
        '
        'RemoveButton
        '
        Me.RemoveButton.Image = My.Resources.Resources.remove_16x16
        Me.RemoveButton.Text = "&Smazat"
        Me.RemoveButton.ToolTipText = "Smazat nákup (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "Kompletně smaže označený nákup."
        '
        'BuyToolBar
        '
        Me.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddButton, Me.EditButton, Me.RemoveButton})
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents CopyButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveButton As System.Windows.Forms.ToolStripButton

End Class
End Namespace
