Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CategoryForm
    Inherits BindingForm

    'Form overrides dispose to clean up the component list.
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.ParamBGV = New BasicGridView(Me.components)
        Me.ParamsToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbAdd = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbAddSingleline = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbAddMultiline = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbAddSelectSingle = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbRemove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbUp = New System.Windows.Forms.ToolStripButton()
        Me.tsbItemTemplateDown = New System.Windows.Forms.ToolStripButton()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ParamBGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ParamsToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Platform.Database.Category)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label17)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtTitle)
        Me.SplitContainer1.Panel1MinSize = 0
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ParamBGV)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ParamsToolStrip)
        Me.SplitContainer1.Panel2MinSize = 50
        Me.SplitContainer1.Size = New System.Drawing.Size(324, 232)
        Me.SplitContainer1.SplitterDistance = 55
        Me.SplitContainer1.TabIndex = 93
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.ToolStripSeparator1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(324, 25)
        Me.ToolStrip1.TabIndex = 114
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Size = New System.Drawing.Size(43, 22)
        Me.tsbOK.Text = "OK"
        Me.tsbOK.ToolTipText = "Uložení objednávky.    Enter"
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = My.Resources.Resources.cancel_16
        Me.tsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Size = New System.Drawing.Size(57, 22)
        Me.tsbCancel.Text = "Zrušit"
        Me.tsbCancel.ToolTipText = "Zrušení změn v objednávce.    Esc"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 13)
        Me.Label17.TabIndex = 99
        Me.Label17.Text = "Název šablony"
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Title", True))
        Me.txtTitle.Location = New System.Drawing.Point(95, 28)
        Me.txtTitle.MaxLength = 255
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(217, 20)
        Me.txtTitle.TabIndex = 98
        '
        'ParamBGV
        '
        Me.ParamBGV.AllowUserToAddRows = False
        Me.ParamBGV.AllowUserToDeleteRows = False
        Me.ParamBGV.AllowUserToOrderColumns = True
        Me.ParamBGV.AllowUserToResizeRows = False
        Me.ParamBGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.ParamBGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ParamBGV.Location = New System.Drawing.Point(0, 25)
        Me.ParamBGV.Name = "ParamBGV"
        Me.ParamBGV.ReadOnly = True
        Me.ParamBGV.RowHeadersWidth = 30
        Me.ParamBGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ParamBGV.RowTemplate.Height = 18
        Me.ParamBGV.RowTemplate.ReadOnly = True
        Me.ParamBGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ParamBGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ParamBGV.Size = New System.Drawing.Size(324, 148)
        Me.ParamBGV.TabIndex = 16
        Me.ParamBGV.UseSort = True
        Me.ParamBGV.ViewName = "category_param"
        Me.ParamBGV.ViewProvider = Nothing
        '
        'ParamsToolStrip
        '
        Me.ParamsToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tsbAdd, Me.tsbEdit, Me.tsbRemove, Me.ToolStripSeparator2, Me.tsbUp, Me.tsbItemTemplateDown})
        Me.ParamsToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ParamsToolStrip.Name = "ParamsToolStrip"
        Me.ParamsToolStrip.Size = New System.Drawing.Size(324, 25)
        Me.ParamsToolStrip.TabIndex = 15
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(64, 22)
        Me.ToolStripLabel1.Text = "Parametry:"
        '
        'tsbAdd
        '
        Me.tsbAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddSingleline, Me.tsbAddMultiline, Me.tsbAddSelectSingle})
        Me.tsbAdd.Image = My.Resources.Resources.add_16x16
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(67, 22)
        Me.tsbAdd.Text = "&Přidat"
        '
        'tsbAddSingleline
        '
        Me.tsbAddSingleline.Name = "tsbAddSingleline"
        Me.tsbAddSingleline.Size = New System.Drawing.Size(198, 22)
        Me.tsbAddSingleline.Text = "Jednořádkový parametr"
        '
        'tsbAddMultiline
        '
        Me.tsbAddMultiline.Name = "tsbAddMultiline"
        Me.tsbAddMultiline.Size = New System.Drawing.Size(198, 22)
        Me.tsbAddMultiline.Text = "Víceřádkový parametr"
        '
        'tsbAddSelectSingle
        '
        Me.tsbAddSelectSingle.Name = "tsbAddSelectSingle"
        Me.tsbAddSelectSingle.Size = New System.Drawing.Size(198, 22)
        Me.tsbAddSelectSingle.Text = "Výběrový parametr"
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbUp
        '
        Me.tsbUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUp.Image = My.Resources.Resources.up_16x16
        Me.tsbUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUp.Name = "tsbUp"
        Me.tsbUp.Size = New System.Drawing.Size(23, 22)
        Me.tsbUp.Text = "ToolStripButton1"
        Me.tsbUp.ToolTipText = "Posunout výše"
        '
        'tsbItemTemplateDown
        '
        Me.tsbItemTemplateDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbItemTemplateDown.Image = My.Resources.Resources.down_16x16
        Me.tsbItemTemplateDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbItemTemplateDown.Name = "tsbItemTemplateDown"
        Me.tsbItemTemplateDown.Size = New System.Drawing.Size(23, 22)
        Me.tsbItemTemplateDown.Text = "ToolStripButton2"
        Me.tsbItemTemplateDown.ToolTipText = "Posunout níže"
        '
        'CategoryForm
        '
        Me.ClientSize = New System.Drawing.Size(324, 232)
        Me.Controls.Add(Me.SplitContainer1)
        Me.DataSource = GetType(Ralvaro.Platform.Database.Category)
        Me.MinimumSize = New System.Drawing.Size(332, 270)
        Me.Name = "CategoryForm"
        Me.Text = "Kategorie zboží"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ParamBGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ParamsToolStrip.ResumeLayout(False)
        Me.ParamsToolStrip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsbOK As ToolStripButton
    Friend WithEvents tsbCancel As ToolStripButton
    Friend WithEvents Label17 As Label
    Friend WithEvents txtTitle As TextBox
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ParamsToolStrip As ToolStrip
    Friend WithEvents tsbEdit As ToolStripButton
    Friend WithEvents tsbRemove As ToolStripButton
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tsbUp As ToolStripButton
    Friend WithEvents tsbItemTemplateDown As ToolStripButton
    Friend WithEvents ParamBGV As BasicGridView
    Friend WithEvents tsbAdd As ToolStripDropDownButton
    Friend WithEvents tsbAddSingleline As ToolStripMenuItem
    Friend WithEvents tsbAddMultiline As ToolStripMenuItem
    Friend WithEvents tsbAddSelectSingle As ToolStripMenuItem
End Class
End Namespace
