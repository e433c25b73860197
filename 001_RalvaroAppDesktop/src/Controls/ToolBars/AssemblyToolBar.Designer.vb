Namespace Controls.ToolBars
Partial Class AssemblyToolBar
    Inherits System.Windows.Forms.ToolStrip

    'Upozornění: následující procedura je vyžadována Návrhářem systémů Windows Forms
    'Může být upravována pomocí Návrháře systémů Windows Forms. 
    'Neupravujte ji pomocí editoru kódu.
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

    'Vyžadováno Návrhářem počítačových součástí
    Private components As System.ComponentModel.IContainer

    'Poznámka: následující procedura je vyžadována Návrhářem systémů Windows Forms
    'Lze ji upravit pomocí Návrháře systémů Windows Forms.
    'Neupravujte ji pomocí editoru kódu.
    <System.Diagnostics.DebuggerStepThrough()> _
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
        Me.tsbAdd.ToolTipText = "Přidat záznam (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro" & _
    " přidání nového výrobku."
        '
        'tsbEdit
        '
        Me.tsbEdit.Image = My.Resources.Resources.edit_16x16
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(66, 22)
        Me.tsbEdit.Text = "&Opravit"
        Me.tsbEdit.ToolTipText = "Opravit záznam (Alt+O)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pr" & _
    "o editaci vybraného výrobku."
        '
        'tsbRemove
        '
        Me.tsbRemove.Image = My.Resources.Resources.remove_16x16
        Me.tsbRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemove.Name = "tsbRemove"
        Me.tsbRemove.Size = New System.Drawing.Size(65, 22)
        Me.tsbRemove.Text = "&Smazat"
        Me.tsbRemove.ToolTipText = "Smazat záznam (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Smaže aktuálně " & _
    "označené záznamy."
        '
        'AssemblyToolBar
        '
        Me.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbEdit, Me.tsbRemove})
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRemove As System.Windows.Forms.ToolStripButton

End Class
End Namespace
