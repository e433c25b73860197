Namespace Controls.ToolBars
Partial Class IntegrationAukroItemToolBar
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
        Me.ModifyButton = New System.Windows.Forms.ToolStripButton()
        Me.StopButton = New System.Windows.Forms.ToolStripButton()
        Me.SuspendLayout()
        '
        'StartButton
        '
        Me.StartButton.Image = My.Resources.Resources.play
        Me.StartButton.Text = "Vystavit &znovu"
        '
        'ModifyButton
        '
        Me.ModifyButton.Image = My.Resources.Resources.edit_16x16
        Me.ModifyButton.Text = "&Změnit"
        Me.ModifyButton.ToolTipText = "Změnit množství nebo cenu (Alt+U)"
        '
        'StopButton
        '
        Me.StopButton.Image = My.Resources.Resources._stop
        Me.StopButton.Text = "Ukončit"
        Me.StopButton.ToolTipText = "Ukončit nabídku"
        '
        'IntegrationAukroItemToolBar
        '
        Me.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartButton, Me.ModifyButton, Me.StopButton})
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents StartButton As System.Windows.Forms.ToolStripButton
    Private WithEvents ModifyButton As System.Windows.Forms.ToolStripButton
    Private WithEvents StopButton As System.Windows.Forms.ToolStripButton

End Class
End Namespace
