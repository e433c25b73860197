Namespace Forms.Setting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PrintPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.AddButton = New System.Windows.Forms.ToolStripButton()
        Me.EditButton = New System.Windows.Forms.ToolStripButton()
        Me.RemoveButton = New System.Windows.Forms.ToolStripButton()
        Me.TemplateListBox = New System.Windows.Forms.ListBox()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TemplateListBox)
        Me.GroupBox1.Controls.Add(Me.ToolStrip1)
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Size = New System.Drawing.Size(384, 260)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tiskové formuláře"
        Me.GroupBox1.Name = "GroupBox1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddButton, Me.EditButton, Me.RemoveButton})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Location = New System.Drawing.Point(6, 19)
        Me.ToolStrip1.Size = New System.Drawing.Size(372, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'AddButton
        '
        Me.AddButton.Image = My.Resources.Resources.add_16x16
        Me.AddButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddButton.Text = "&Přidat"
        Me.AddButton.Name = "AddButton"
        '
        'EditButton
        '
        Me.EditButton.Image = My.Resources.Resources.edit_16x16
        Me.EditButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditButton.Text = "&Opravit"
        Me.EditButton.Name = "EditButton"
        '
        'RemoveButton
        '
        Me.RemoveButton.Image = My.Resources.Resources.remove_16x16
        Me.RemoveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoveButton.Text = "&Smazat"
        Me.RemoveButton.Name = "RemoveButton"
        '
        'TemplateListBox
        '
        Me.TemplateListBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TemplateListBox.DisplayMember = "Title"
        Me.TemplateListBox.FormattingEnabled = True
        Me.TemplateListBox.Location = New System.Drawing.Point(6, 46)
        Me.TemplateListBox.Size = New System.Drawing.Size(372, 208)
        Me.TemplateListBox.TabIndex = 1
        Me.TemplateListBox.Name = "TemplateListBox"
        '
        'PrintPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(400, 280)
        Me.Size = New System.Drawing.Size(400, 280)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "PrintPanel"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents AddButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TemplateListBox As System.Windows.Forms.ListBox
End Class
End Namespace
