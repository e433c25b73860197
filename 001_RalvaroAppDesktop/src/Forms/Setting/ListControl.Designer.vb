Namespace Forms.Setting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListControl(Of TEntity)
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.EditButton = New System.Windows.Forms.ToolStripButton()
        Me.RemoveButton = New System.Windows.Forms.ToolStripButton()
        Me.ListBox = New System.Windows.Forms.ListBox()
        Me.AddButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.CopyButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddButton, Me.EditButton, Me.RemoveButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(272, 25)
        Me.ToolStrip.TabIndex = 10
        Me.ToolStrip.Text = "ToolStrip5"
        '
        'EditButton
        '
        Me.EditButton.Image = My.Resources.Resources.edit_16x16
        Me.EditButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(66, 22)
        Me.EditButton.Text = "Opravit"
        '
        'RemoveButton
        '
        Me.RemoveButton.Image = My.Resources.Resources.remove_16x16
        Me.RemoveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Size = New System.Drawing.Size(65, 22)
        Me.RemoveButton.Text = "Smazat"
        '
        'ListBox
        '
        Me.ListBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox.DisplayMember = "Value"
        Me.ListBox.FormattingEnabled = True
        Me.ListBox.Location = New System.Drawing.Point(0, 25)
        Me.ListBox.Margin = New System.Windows.Forms.Padding(0)
        Me.ListBox.Name = "ListBox"
        Me.ListBox.Size = New System.Drawing.Size(272, 69)
        Me.ListBox.TabIndex = 0
        Me.ListBox.ValueMember = "Id"
        '
        'AddButton
        '
        Me.AddButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyButton})
        Me.AddButton.Image = My.Resources.Resources.add_16x16
        Me.AddButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(70, 22)
        Me.AddButton.Text = "Přidat"
        '
        'CopyButton
        '
        Me.CopyButton.Image = My.Resources.Resources.copy_address_16
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Size = New System.Drawing.Size(152, 22)
        Me.CopyButton.Text = "Kopírovat"
        '
        'ListControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.ListBox)
        Me.Name = "ListControl"
        Me.Size = New System.Drawing.Size(272, 94)
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Protected WithEvents EditButton As System.Windows.Forms.ToolStripButton
    Protected WithEvents RemoveButton As System.Windows.Forms.ToolStripButton
    Protected WithEvents ListBox As System.Windows.Forms.ListBox
    Protected WithEvents AddButton As System.Windows.Forms.ToolStripSplitButton
    Protected WithEvents CopyButton As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
