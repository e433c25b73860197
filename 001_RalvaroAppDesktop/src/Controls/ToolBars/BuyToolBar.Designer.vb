Namespace Controls.ToolBars
Partial Class BuyToolBar
    Inherits System.Windows.Forms.ToolStrip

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

    'Vyžadováno návrhářem Windows Form
    Private components As System.ComponentModel.IContainer

    'Poznámka: následující procedura je vyžadována pro Návrháře Windows Form
    'Může být upraveno, pomocí návrháře Windows Form.
    'Pro editování pomocí kódového editoru, to nekreslit.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbRemove = New System.Windows.Forms.ToolStripButton()
        '
        'tsbAdd
        '
        Me.tsbAdd.Image = My.Resources.Resources.add_16x16
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(58, 22)
        Me.tsbAdd.Text = "&Přidat"
        Me.tsbAdd.ToolTipText = "Přidat nákup (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ote" & _
            "vře okno pro přidání nového nákupu do systému."
        '
        'tsbEdit
        '
        Me.tsbEdit.Image = My.Resources.Resources.edit_16x16
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(66, 22)
        Me.tsbEdit.Text = "&Opravit"
        Me.tsbEdit.ToolTipText = "Opravit nákup (Alt+O)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí a" & _
            "ktuálně označený nákup v novém okně pro možnost jeho změny."
        '
        'tsbRemove
        '
        Me.tsbRemove.Image = My.Resources.Resources.remove_16x16
        Me.tsbRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemove.Name = "tsbRemove"
        Me.tsbRemove.Size = New System.Drawing.Size(65, 22)
        Me.tsbRemove.Text = "&Smazat"
        Me.tsbRemove.ToolTipText = "Smazat nákup (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Odstraní " & _
            "aktuálně označené nákupy."
        '
        'BuyToolBar
        '
        Me.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbEdit, Me.tsbRemove})
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRemove As System.Windows.Forms.ToolStripButton

End Class
End Namespace
