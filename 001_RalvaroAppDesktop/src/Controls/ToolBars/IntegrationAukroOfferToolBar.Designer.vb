Namespace Controls.ToolBars
Partial Class IntegrationAukroOfferToolBar
    Inherits System.Windows.Forms.ToolStrip

    'Komponenta přepisuje metodu Dispose tak, aby vyčistila seznam vašich komponent.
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

    'Vyžadováno Návrhářem komponent
    Private components As System.ComponentModel.IContainer

    'VYŽADOVÁNO NÁVRHÁŘEM KOMPONENT
    'Dá se modifikovat pomocí Návrháře komponent.  
    'Neupravovávejte pomocí editoru kódu.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.StartButton = New System.Windows.Forms.ToolStripButton()
        Me.EditButton = New System.Windows.Forms.ToolStripButton()
        Me.RemoveButton = New System.Windows.Forms.ToolStripButton()
        '
        'StartButton
        '
        Me.StartButton.Image = My.Resources.Resources.play
        Me.StartButton.Text = "Spustit"
        '
        'EditButton
        '
        Me.EditButton.Image = My.Resources.Resources.edit_16x16
        Me.EditButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditButton.Name = "tsbEdit"
        Me.EditButton.Size = New System.Drawing.Size(66, 22)
        Me.EditButton.Text = "&Opravit"
        Me.EditButton.ToolTipText = "Opravit záznam (Alt+O)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro editaci vybrané nab" &
    "ídky."
        '
        'RemoveButton
        '
        Me.RemoveButton.Image = My.Resources.Resources.remove_16x16
        Me.RemoveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoveButton.Name = "tsbRemove"
        Me.RemoveButton.Size = New System.Drawing.Size(65, 22)
        Me.RemoveButton.Text = "&Smazat"
        Me.RemoveButton.ToolTipText = "Smazat záznam (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Smaže aktuáln" &
    "ě označené záznamy."
        '
        'IntegrationAukroOfferToolBar
        '
        Me.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditButton, Me.RemoveButton, Me.StartButton})
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents StartButton As System.Windows.Forms.ToolStripButton
    Private WithEvents EditButton As System.Windows.Forms.ToolStripButton
    Private WithEvents RemoveButton As System.Windows.Forms.ToolStripButton

End Class
End Namespace
