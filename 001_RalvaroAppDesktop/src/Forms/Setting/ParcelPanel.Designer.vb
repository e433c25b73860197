Namespace Forms.Setting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ParcelPanel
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
        Me.CarrierListBox = New System.Windows.Forms.ListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WeightUnitComboBox = New System.Windows.Forms.ComboBox()
        Me.ckbComposeEnabled = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CarrierListBox)
        Me.GroupBox1.Controls.Add(Me.ToolStrip1)
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Size = New System.Drawing.Size(384, 147)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dopravci"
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
        'CarrierListBox
        '
        Me.CarrierListBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CarrierListBox.DisplayMember = "Title"
        Me.CarrierListBox.FormattingEnabled = True
        Me.CarrierListBox.Location = New System.Drawing.Point(6, 46)
        Me.CarrierListBox.Size = New System.Drawing.Size(372, 95)
        Me.CarrierListBox.TabIndex = 1
        Me.CarrierListBox.Name = "CarrierListBox"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ckbComposeEnabled)
        Me.GroupBox2.Controls.Add(Me.WeightUnitComboBox)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 163)
        Me.GroupBox2.Size = New System.Drawing.Size(384, 75)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Zásilky"
        Me.GroupBox2.Name = "GroupBox2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Výchozí jednotka hmotnosti:"
        Me.Label1.Name = "Label1"
        '
        'WeightUnitComboBox
        '
        Me.WeightUnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WeightUnitComboBox.Items.AddRange(New Object() {"g", "kg"})
        Me.WeightUnitComboBox.Location = New System.Drawing.Point(240, 19)
        Me.WeightUnitComboBox.Size = New System.Drawing.Size(138, 21)
        Me.WeightUnitComboBox.TabIndex = 1
        Me.WeightUnitComboBox.Name = "WeightUnitComboBox"
        '
        'ckbComposeEnabled
        '
        Me.ckbComposeEnabled.AutoSize = True
        Me.ckbComposeEnabled.Location = New System.Drawing.Point(15, 48)
        Me.ckbComposeEnabled.TabIndex = 2
        Me.ckbComposeEnabled.Text = "Povolit skládání zásilek"
        Me.ckbComposeEnabled.UseVisualStyleBackColor = True
        Me.ckbComposeEnabled.Name = "ckbComposeEnabled"
        '
        'ParcelPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(400, 250)
        Me.Size = New System.Drawing.Size(400, 250)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ParcelPanel"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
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
    Friend WithEvents CarrierListBox As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WeightUnitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ckbComposeEnabled As System.Windows.Forms.CheckBox
End Class
End Namespace
