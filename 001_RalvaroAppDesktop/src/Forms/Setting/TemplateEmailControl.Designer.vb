Namespace Forms.Setting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TemplateEmailControl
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
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbRemove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbUp = New System.Windows.Forms.ToolStripButton()
        Me.tsbDown = New System.Windows.Forms.ToolStripButton()
        Me.cbTemplates = New System.Windows.Forms.ToolStripComboBox()
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton()
        Me.lbTemplates = New System.Windows.Forms.ListBox()
        Me.ToolStrip4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbEdit, Me.tsbRemove, Me.ToolStripButton1, Me.tsbUp, Me.tsbDown, Me.cbTemplates, Me.tsbHelp})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(398, 25)
        Me.ToolStrip4.TabIndex = 15
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'tsbAdd
        '
        Me.tsbAdd.Image = My.Resources.Resources.add_16x16
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(58, 22)
        Me.tsbAdd.Text = "&Přidat"
        '
        'tsbEdit
        '
        Me.tsbEdit.Image = My.Resources.Resources.edit_16x16
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(66, 22)
        Me.tsbEdit.Text = "&Opravit"
        '
        'tsbRemove
        '
        Me.tsbRemove.Image = My.Resources.Resources.remove_16x16
        Me.tsbRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemove.Name = "tsbRemove"
        Me.tsbRemove.Size = New System.Drawing.Size(65, 22)
        Me.tsbRemove.Text = "&Smazat"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbUp
        '
        Me.tsbUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUp.Image = My.Resources.Resources.up_16x16
        Me.tsbUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUp.Name = "tsbUp"
        Me.tsbUp.Size = New System.Drawing.Size(23, 22)
        Me.tsbUp.Text = "ToolStripButton1"
        '
        'tsbDown
        '
        Me.tsbDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDown.Image = My.Resources.Resources.down_16x16
        Me.tsbDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDown.Name = "tsbDown"
        Me.tsbDown.Size = New System.Drawing.Size(23, 22)
        Me.tsbDown.Text = "ToolStripButton1"
        '
        'cbTemplates
        '
        Me.cbTemplates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTemplates.Name = "cbTemplates"
        Me.cbTemplates.Size = New System.Drawing.Size(100, 25)
        '
        'tsbHelp
        '
        Me.tsbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHelp.Image = My.Resources.Resources.help_16
        Me.tsbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Size = New System.Drawing.Size(23, 22)
        Me.tsbHelp.Text = "Nápověda"
        '
        'lbTemplates
        '
        Me.lbTemplates.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbTemplates.DisplayMember = "Title"
        Me.lbTemplates.FormattingEnabled = True
        Me.lbTemplates.Location = New System.Drawing.Point(0, 26)
        Me.lbTemplates.Name = "lbTemplates"
        Me.lbTemplates.Size = New System.Drawing.Size(398, 212)
        Me.lbTemplates.TabIndex = 14
        '
        'TemplateEmailControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip4)
        Me.Controls.Add(Me.lbTemplates)
        Me.Name = "TemplateEmailControl"
        Me.Size = New System.Drawing.Size(398, 238)
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip4 As ToolStrip
    Friend WithEvents tsbAdd As ToolStripButton
    Friend WithEvents tsbEdit As ToolStripButton
    Friend WithEvents tsbRemove As ToolStripButton
    Friend WithEvents cbTemplates As ToolStripComboBox
    Friend WithEvents tsbHelp As ToolStripButton
    Friend WithEvents lbTemplates As ListBox
    Friend WithEvents tsbUp As ToolStripButton
    Friend WithEvents tsbDown As ToolStripButton
    Friend WithEvents ToolStripButton1 As ToolStripSeparator
End Class
End Namespace
