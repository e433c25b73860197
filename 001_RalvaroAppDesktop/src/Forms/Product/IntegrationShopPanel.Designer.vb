Namespace Forms.Product
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IntegrationShopPanel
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
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripContainer5 = New System.Windows.Forms.ToolStripContainer()
        Me.ShopOpenCartDGV = New BasicGridView(Me.components)
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.CustomerViewButton = New System.Windows.Forms.ToolStripButton()
        Me.AdminViewButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainer5.ContentPanel.SuspendLayout()
        Me.ToolStripContainer5.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer5.SuspendLayout()
        CType(Me.ShopOpenCartDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer5
        '
        Me.ToolStripContainer5.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer5.ContentPanel
        '
        Me.ToolStripContainer5.ContentPanel.Controls.Add(Me.ShopOpenCartDGV)
        Me.ToolStripContainer5.ContentPanel.Size = New System.Drawing.Size(413, 475)
        Me.ToolStripContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer5.LeftToolStripPanelVisible = False
        Me.ToolStripContainer5.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer5.Name = "ToolStripContainer5"
        Me.ToolStripContainer5.RightToolStripPanelVisible = False
        Me.ToolStripContainer5.Size = New System.Drawing.Size(413, 500)
        Me.ToolStripContainer5.TabIndex = 2
        Me.ToolStripContainer5.Text = "ToolStripContainer5"
        '
        'ToolStripContainer5.TopToolStripPanel
        '
        Me.ToolStripContainer5.TopToolStripPanel.Controls.Add(Me.ToolStrip3)
        '
        'ShopOpenCartDGV
        '
        Me.ShopOpenCartDGV.AllowUserToAddRows = False
        Me.ShopOpenCartDGV.AllowUserToDeleteRows = False
        Me.ShopOpenCartDGV.AllowUserToOrderColumns = True
        Me.ShopOpenCartDGV.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ShopOpenCartDGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ShopOpenCartDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ShopOpenCartDGV.DefaultCellStyle = DataGridViewCellStyle2
        Me.ShopOpenCartDGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShopOpenCartDGV.Location = New System.Drawing.Point(0, 0)
        Me.ShopOpenCartDGV.Name = "ShopOpenCartDGV"
        Me.ShopOpenCartDGV.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ShopOpenCartDGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.ShopOpenCartDGV.RowHeadersWidth = 30
        Me.ShopOpenCartDGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ShopOpenCartDGV.RowTemplate.Height = 18
        Me.ShopOpenCartDGV.RowTemplate.ReadOnly = True
        Me.ShopOpenCartDGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ShopOpenCartDGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ShopOpenCartDGV.Size = New System.Drawing.Size(413, 475)
        Me.ShopOpenCartDGV.TabIndex = 0
        Me.ShopOpenCartDGV.UseSort = True
        Me.ShopOpenCartDGV.ViewName = "product_shop_opencart_product"
        Me.ShopOpenCartDGV.ViewProvider = Nothing
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomerViewButton, Me.AdminViewButton})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(205, 25)
        Me.ToolStrip3.TabIndex = 1
        '
        'CustomerViewButton
        '
        Me.CustomerViewButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.store
        Me.CustomerViewButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CustomerViewButton.Name = "CustomerViewButton"
        Me.CustomerViewButton.Size = New System.Drawing.Size(65, 22)
        Me.CustomerViewButton.Text = "Náhled"
        '
        'AdminViewButton
        '
        Me.AdminViewButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.equalizer
        Me.AdminViewButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AdminViewButton.Name = "AdminViewButton"
        Me.AdminViewButton.Size = New System.Drawing.Size(97, 22)
        Me.AdminViewButton.Text = "Administrace"
        '
        'IntegrationShopPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStripContainer5)
        Me.Name = "IntegrationShopPanel"
        Me.Size = New System.Drawing.Size(413, 500)
        Me.ToolStripContainer5.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer5.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer5.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer5.ResumeLayout(False)
        Me.ToolStripContainer5.PerformLayout()
        CType(Me.ShopOpenCartDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripContainer5 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ShopOpenCartDGV As BasicGridView
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Private WithEvents CustomerViewButton As System.Windows.Forms.ToolStripButton
    Private WithEvents AdminViewButton As System.Windows.Forms.ToolStripButton

End Class
End Namespace
