Namespace Forms.Setting
    <Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class SequenceListControl(Of TEntity)
        Inherits ListControl(Of TEntity)
        Friend WithEvents Separator As ToolStripSeparator
        Friend WithEvents UpButton As ToolStripButton
        Friend WithEvents DownButton As ToolStripButton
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
        'Vyžadováno Návrhářem Windows Forms
        Private components As System.ComponentModel.IContainer
        'Poznámka: následující procedura je vyžadována Návrhářem Windows Form
        'Může být upravována pomocí Návrháře Windows Form.  
        'Neupravovat pomocí editoru kódu.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.Separator = New System.Windows.Forms.ToolStripSeparator()
            Me.UpButton = New System.Windows.Forms.ToolStripButton()
            Me.DownButton = New System.Windows.Forms.ToolStripButton()
            Me.SuspendLayout()
            '
            'Separator
            '
            Me.Separator.Name = "Separator"
            Me.Separator.Size = New System.Drawing.Size(6, 25)
            '
            'UpButton
            '
            Me.UpButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.UpButton.Image = My.Resources.Resources.up_16x16
            Me.UpButton.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.UpButton.Name = "UpButton"
            Me.UpButton.Size = New System.Drawing.Size(23, 22)
            Me.UpButton.Text = "Nahoru"
            '
            'DownButton
            '
            Me.DownButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.DownButton.Image = My.Resources.Resources.down_16x16
            Me.DownButton.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.DownButton.Name = "DownButton"
            Me.DownButton.Size = New System.Drawing.Size(23, 20)
            Me.DownButton.Text = "Dolů"
            '
            'SequenceListControl
            '
            Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Separator, Me.UpButton, Me.DownButton})
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
    End Class
End Namespace
