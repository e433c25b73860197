Namespace Forms.Shop.Aukro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ShipmentForm
    Inherits System.Windows.Forms.Form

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
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CashOnDelivery = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.OrderStatus = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.OrderDelivery = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.OrderPayment = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.toolMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.toolSearch = New System.Windows.Forms.ToolStrip()
        Me.lblSearch = New System.Windows.Forms.ToolStripLabel()
        Me.txtSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.toolMain.SuspendLayout()
        Me.toolSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.DataGridView1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(534, 386)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(534, 411)
        Me.ToolStripContainer1.TabIndex = 3
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolMain)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolSearch)
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Title, Me.CashOnDelivery, Me.OrderStatus, Me.OrderDelivery, Me.OrderPayment})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(534, 386)
        Me.DataGridView1.TabIndex = 0
        '
        'Title
        '
        Me.Title.DataPropertyName = "Title"
        Me.Title.HeaderText = "Název"
        Me.Title.Name = "Title"
        Me.Title.ReadOnly = True
        Me.Title.Width = 160
        '
        'CashOnDelivery
        '
        Me.CashOnDelivery.DataPropertyName = "CashOnDelivery"
        Me.CashOnDelivery.HeaderText = "Dobírka"
        Me.CashOnDelivery.Name = "CashOnDelivery"
        Me.CashOnDelivery.ReadOnly = True
        Me.CashOnDelivery.Width = 60
        '
        'OrderStatus
        '
        Me.OrderStatus.DataPropertyName = "OrderStatus"
        Me.OrderStatus.HeaderText = "Stav objednávky"
        Me.OrderStatus.Name = "OrderStatus"
        '
        'OrderDelivery
        '
        Me.OrderDelivery.DataPropertyName = "OrderDelivery"
        Me.OrderDelivery.HeaderText = "Způsob dopravy"
        Me.OrderDelivery.Name = "OrderDelivery"
        '
        'OrderPayment
        '
        Me.OrderPayment.DataPropertyName = "OrderPayment"
        Me.OrderPayment.HeaderText = "Způsob platby"
        Me.OrderPayment.Name = "OrderPayment"
        '
        'toolMain
        '
        Me.toolMain.Dock = System.Windows.Forms.DockStyle.None
        Me.toolMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.toolMain.Location = New System.Drawing.Point(3, 0)
        Me.toolMain.Name = "toolMain"
        Me.toolMain.Size = New System.Drawing.Size(112, 25)
        Me.toolMain.TabIndex = 67
        Me.toolMain.Text = "ToolStrip1"
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Size = New System.Drawing.Size(43, 22)
        Me.tsbOK.Text = "OK"
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = My.Resources.Resources.cancel_16
        Me.tsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Size = New System.Drawing.Size(57, 22)
        Me.tsbCancel.Text = "Zrušit"
        '
        'toolSearch
        '
        Me.toolSearch.Dock = System.Windows.Forms.DockStyle.None
        Me.toolSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblSearch, Me.txtSearch})
        Me.toolSearch.Location = New System.Drawing.Point(83, 0)
        Me.toolSearch.Name = "toolSearch"
        Me.toolSearch.Size = New System.Drawing.Size(139, 25)
        Me.toolSearch.TabIndex = 4
        Me.toolSearch.Visible = False
        '
        'lblSearch
        '
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(45, 22)
        Me.lblSearch.Text = "Hledat:"
        '
        'txtSearch
        '
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(80, 25)
        '
        'ShipmentForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 411)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(200, 200)
        Me.Name = "ShipmentForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Nastavení importu objednávek pro Aukro.cz"
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.toolMain.ResumeLayout(False)
        Me.toolMain.PerformLayout()
        Me.toolSearch.ResumeLayout(False)
        Me.toolSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents toolMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolSearch As System.Windows.Forms.ToolStrip
    Friend WithEvents lblSearch As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CashOnDelivery As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents OrderStatus As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents OrderDelivery As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents OrderPayment As System.Windows.Forms.DataGridViewComboBoxColumn
    Private WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
End Namespace
