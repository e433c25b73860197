Namespace Forms.Product
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SalesPanel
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ToolStripContainer2 = New System.Windows.Forms.ToolStripContainer()
        Me.BuyDGV = New Ralvaro.App.Desktop.BasicGridView(Me.components)
        Me.tsBuy = New System.Windows.Forms.ToolStrip()
        Me.tsbBuyAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbBuyEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbBuyRemove = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.SellDGV = New Ralvaro.App.Desktop.BasicGridView(Me.components)
        Me.ItemToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbSellAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbSellEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbSellRemove = New System.Windows.Forms.ToolStripButton()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ToolStripContainer2.ContentPanel.SuspendLayout()
        Me.ToolStripContainer2.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer2.SuspendLayout()
        CType(Me.BuyDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsBuy.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.SellDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer4.Panel1MinSize = 100
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.GroupBox3)
        Me.SplitContainer4.Panel2MinSize = 100
        Me.SplitContainer4.Size = New System.Drawing.Size(413, 500)
        Me.SplitContainer4.SplitterDistance = 234
        Me.SplitContainer4.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ToolStripContainer2)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(407, 228)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Nákupy"
        '
        'ToolStripContainer2
        '
        Me.ToolStripContainer2.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer2.ContentPanel
        '
        Me.ToolStripContainer2.ContentPanel.Controls.Add(Me.BuyDGV)
        Me.ToolStripContainer2.ContentPanel.Size = New System.Drawing.Size(401, 184)
        Me.ToolStripContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer2.LeftToolStripPanelVisible = False
        Me.ToolStripContainer2.Location = New System.Drawing.Point(3, 16)
        Me.ToolStripContainer2.Name = "ToolStripContainer2"
        Me.ToolStripContainer2.RightToolStripPanelVisible = False
        Me.ToolStripContainer2.Size = New System.Drawing.Size(401, 209)
        Me.ToolStripContainer2.TabIndex = 0
        Me.ToolStripContainer2.Text = "ToolStripContainer2"
        '
        'ToolStripContainer2.TopToolStripPanel
        '
        Me.ToolStripContainer2.TopToolStripPanel.Controls.Add(Me.tsBuy)
        '
        'BuyDGV
        '
        Me.BuyDGV.AllowUserToAddRows = False
        Me.BuyDGV.AllowUserToDeleteRows = False
        Me.BuyDGV.AllowUserToOrderColumns = True
        Me.BuyDGV.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BuyDGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.BuyDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BuyDGV.DefaultCellStyle = DataGridViewCellStyle2
        Me.BuyDGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BuyDGV.Location = New System.Drawing.Point(0, 0)
        Me.BuyDGV.Name = "BuyDGV"
        Me.BuyDGV.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BuyDGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.BuyDGV.RowHeadersWidth = 30
        Me.BuyDGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.BuyDGV.RowTemplate.Height = 18
        Me.BuyDGV.RowTemplate.ReadOnly = True
        Me.BuyDGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BuyDGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.BuyDGV.Size = New System.Drawing.Size(401, 184)
        Me.BuyDGV.TabIndex = 0
        Me.BuyDGV.UseSort = True
        Me.BuyDGV.ViewName = "buy_item_collection"
        Me.BuyDGV.ViewProvider = Nothing
        '
        'tsBuy
        '
        Me.tsBuy.Dock = System.Windows.Forms.DockStyle.None
        Me.tsBuy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbBuyAdd, Me.tsbBuyEdit, Me.tsbBuyRemove})
        Me.tsBuy.Location = New System.Drawing.Point(3, 0)
        Me.tsBuy.Name = "tsBuy"
        Me.tsBuy.Size = New System.Drawing.Size(201, 25)
        Me.tsBuy.TabIndex = 0
        '
        'tsbBuyAdd
        '
        Me.tsbBuyAdd.Image = My.Resources.Resources.add_16x16
        Me.tsbBuyAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBuyAdd.Name = "tsbBuyAdd"
        Me.tsbBuyAdd.Size = New System.Drawing.Size(58, 22)
        Me.tsbBuyAdd.Text = "&Přidat"
        '
        'tsbBuyEdit
        '
        Me.tsbBuyEdit.Image = My.Resources.Resources.edit_16x16
        Me.tsbBuyEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBuyEdit.Name = "tsbBuyEdit"
        Me.tsbBuyEdit.Size = New System.Drawing.Size(66, 22)
        Me.tsbBuyEdit.Text = "&Opravit"
        '
        'tsbBuyRemove
        '
        Me.tsbBuyRemove.Image = My.Resources.Resources.remove_16x16
        Me.tsbBuyRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBuyRemove.Name = "tsbBuyRemove"
        Me.tsbBuyRemove.Size = New System.Drawing.Size(65, 22)
        Me.tsbBuyRemove.Text = "&Smazat"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.ToolStripContainer1)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(407, 255)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Prodeje"
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.SellDGV)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(401, 211)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(3, 16)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(401, 236)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ItemToolStrip)
        '
        'SellDGV
        '
        Me.SellDGV.AllowUserToAddRows = False
        Me.SellDGV.AllowUserToDeleteRows = False
        Me.SellDGV.AllowUserToOrderColumns = True
        Me.SellDGV.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SellDGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.SellDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SellDGV.DefaultCellStyle = DataGridViewCellStyle5
        Me.SellDGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SellDGV.Location = New System.Drawing.Point(0, 0)
        Me.SellDGV.Name = "SellDGV"
        Me.SellDGV.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SellDGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.SellDGV.RowHeadersWidth = 30
        Me.SellDGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.SellDGV.RowTemplate.Height = 18
        Me.SellDGV.RowTemplate.ReadOnly = True
        Me.SellDGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SellDGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SellDGV.Size = New System.Drawing.Size(401, 211)
        Me.SellDGV.TabIndex = 0
        Me.SellDGV.UseSort = True
        Me.SellDGV.ViewName = "sell_item_collection"
        Me.SellDGV.ViewProvider = Nothing
        '
        'ItemToolStrip
        '
        Me.ItemToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ItemToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSellAdd, Me.tsbSellEdit, Me.tsbSellRemove})
        Me.ItemToolStrip.Location = New System.Drawing.Point(3, 0)
        Me.ItemToolStrip.Name = "ItemToolStrip"
        Me.ItemToolStrip.Size = New System.Drawing.Size(201, 25)
        Me.ItemToolStrip.TabIndex = 0
        '
        'tsbSellAdd
        '
        Me.tsbSellAdd.Image = My.Resources.Resources.add_16x16
        Me.tsbSellAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSellAdd.Name = "tsbSellAdd"
        Me.tsbSellAdd.Size = New System.Drawing.Size(58, 22)
        Me.tsbSellAdd.Text = "&Přidat"
        '
        'tsbSellEdit
        '
        Me.tsbSellEdit.Image = My.Resources.Resources.edit_16x16
        Me.tsbSellEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSellEdit.Name = "tsbSellEdit"
        Me.tsbSellEdit.Size = New System.Drawing.Size(66, 22)
        Me.tsbSellEdit.Text = "&Opravit"
        '
        'tsbSellRemove
        '
        Me.tsbSellRemove.Image = My.Resources.Resources.remove_16x16
        Me.tsbSellRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSellRemove.Name = "tsbSellRemove"
        Me.tsbSellRemove.Size = New System.Drawing.Size(65, 22)
        Me.tsbSellRemove.Text = "&Smazat"
        '
        'SalesPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer4)
        Me.Name = "SalesPanel"
        Me.Size = New System.Drawing.Size(413, 500)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ToolStripContainer2.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer2.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer2.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer2.ResumeLayout(False)
        Me.ToolStripContainer2.PerformLayout()
        CType(Me.BuyDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsBuy.ResumeLayout(False)
        Me.tsBuy.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        CType(Me.SellDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemToolStrip.ResumeLayout(False)
        Me.ItemToolStrip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripContainer2 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents BuyDGV As App.Desktop.BasicGridView
    Friend WithEvents tsBuy As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbBuyAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbBuyEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbBuyRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents SellDGV As App.Desktop.BasicGridView
    Friend WithEvents ItemToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSellAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSellEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSellRemove As System.Windows.Forms.ToolStripButton
End Class
End Namespace
