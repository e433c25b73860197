<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class pnlSettingCsv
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
        Me.TemplateBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbRemove = New System.Windows.Forms.ToolStripButton()
        Me.lbTemplates = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbScope = New System.Windows.Forms.ComboBox()
        Me.ckbHeader = New System.Windows.Forms.CheckBox()
        Me.txtContent = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.TemplateBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TemplateBS
        '
        Me.TemplateBS.DataSource = GetType(Ralvaro.Model.TemplateCsv)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtContent)
        Me.GroupBox1.Controls.Add(Me.ckbHeader)
        Me.GroupBox1.Controls.Add(Me.cbScope)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtTitle)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbTemplates)
        Me.GroupBox1.Controls.Add(Me.ToolStrip1)
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Size = New System.Drawing.Size(384, 340)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Šablony CSV exportu"
        Me.GroupBox1.Name = "GroupBox1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbRemove})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Location = New System.Drawing.Point(6, 19)
        Me.ToolStrip1.Size = New System.Drawing.Size(372, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tsbAdd
        '
        Me.tsbAdd.Image = My.Resources.Resources.add_16x16
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Text = "&Přidat"
        Me.tsbAdd.Name = "tsbAdd"
        '
        'tsbRemove
        '
        Me.tsbRemove.Image = My.Resources.Resources.remove_16x16
        Me.tsbRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemove.Text = "&Smazat"
        Me.tsbRemove.Name = "tsbRemove"
        '
        'lbTemplates
        '
        Me.lbTemplates.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbTemplates.DataSource = Me.TemplateBS
        Me.lbTemplates.DisplayMember = "Title"
        Me.lbTemplates.FormattingEnabled = True
        Me.lbTemplates.Location = New System.Drawing.Point(6, 46)
        Me.lbTemplates.Size = New System.Drawing.Size(130, 288)
        Me.lbTemplates.TabIndex = 1
        Me.lbTemplates.Name = "lbTemplates"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(142, 49)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Název"
        Me.Label1.Name = "Label1"
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TemplateBS, "Title", True))
        Me.txtTitle.Location = New System.Drawing.Point(190, 46)
        Me.txtTitle.MaxLength = 100
        Me.txtTitle.Size = New System.Drawing.Size(188, 20)
        Me.txtTitle.TabIndex = 3
        Me.txtTitle.Name = "txtTitle"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(142, 75)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Určení"
        Me.Label2.Name = "Label2"
        '
        'cbScope
        '
        Me.cbScope.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbScope.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.TemplateBS, "Scope", True))
        Me.cbScope.DisplayMember = "Name"
        Me.cbScope.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbScope.Location = New System.Drawing.Point(190, 72)
        Me.cbScope.Size = New System.Drawing.Size(188, 21)
        Me.cbScope.TabIndex = 5
        Me.cbScope.ValueMember = "Id"
        Me.cbScope.Name = "cbScope"
        '
        'ckbHeader
        '
        Me.ckbHeader.AutoSize = True
        Me.ckbHeader.Location = New System.Drawing.Point(145, 99)
        Me.ckbHeader.TabIndex = 6
        Me.ckbHeader.Text = "První řádek je záhlaví"
        Me.ckbHeader.UseVisualStyleBackColor = True
        Me.ckbHeader.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.TemplateBS, "Header", True))
        Me.ckbHeader.Name = "ckbHeader"
        '
        'txtContent
        '
        Me.txtContent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtContent.AcceptsReturn = True
        Me.txtContent.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TemplateBS, "Content", True))
        Me.txtContent.Location = New System.Drawing.Point(145, 122)
        Me.txtContent.Multiline = True
        Me.txtContent.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtContent.Size = New System.Drawing.Size(233, 212)
        Me.txtContent.TabIndex = 7
        Me.txtContent.WordWrap = False
        Me.txtContent.Name = "txtContent"
        '
        'pnlSettingCsv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(400, 360)
        Me.Size = New System.Drawing.Size(400, 360)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "pnlSettingCsv"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TemplateBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents TemplateBS As System.Windows.Forms.BindingSource
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbTemplates As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbScope As System.Windows.Forms.ComboBox
    Friend WithEvents ckbHeader As System.Windows.Forms.CheckBox
    Friend WithEvents txtContent As System.Windows.Forms.TextBox
End Class
