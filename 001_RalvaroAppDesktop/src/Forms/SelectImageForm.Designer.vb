Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SelectImageForm
    Inherits System.Windows.Forms.Form

    'Je vyžadováno formulářem Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Poznámka: následující procedura je vyžadována pro Návrháře Windows Form
    'Může být upravována pomocí Návrháře Windows Form. 
    'Neupravovat pomocí editoru kódu.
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStripContainer3 = New System.Windows.Forms.ToolStripContainer()
        Me.ImageListView = New System.Windows.Forms.ListView()
        Me.BasicGridView1 = New Ralvaro.App.Desktop.BasicGridView(Me.components)
        Me.toolMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripContainer3.ContentPanel.SuspendLayout
        Me.ToolStripContainer3.TopToolStripPanel.SuspendLayout
        Me.ToolStripContainer3.SuspendLayout
        CType(Me.BasicGridView1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.toolMain.SuspendLayout
        Me.SuspendLayout
        '
        'ToolStripContainer3
        '
        Me.ToolStripContainer3.BottomToolStripPanelVisible = false
        '
        'ToolStripContainer3.ContentPanel
        '
        Me.ToolStripContainer3.ContentPanel.Controls.Add(Me.ImageListView)
        Me.ToolStripContainer3.ContentPanel.Controls.Add(Me.BasicGridView1)
        Me.ToolStripContainer3.ContentPanel.Size = New System.Drawing.Size(484, 336)
        Me.ToolStripContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer3.LeftToolStripPanelVisible = false
        Me.ToolStripContainer3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer3.Name = "ToolStripContainer3"
        Me.ToolStripContainer3.RightToolStripPanelVisible = false
        Me.ToolStripContainer3.Size = New System.Drawing.Size(484, 361)
        Me.ToolStripContainer3.TabIndex = 3
        Me.ToolStripContainer3.Text = "ToolStripContainer3"
        '
        'ToolStripContainer3.TopToolStripPanel
        '
        Me.ToolStripContainer3.TopToolStripPanel.Controls.Add(Me.toolMain)
        '
        'ImageListView
        '
        Me.ImageListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ImageListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageListView.LargeImageList = Me.ImageList
        Me.ImageListView.Location = New System.Drawing.Point(0, 0)
        Me.ImageListView.Name = "ImageListView"
        Me.ImageListView.Size = New System.Drawing.Size(484, 336)
        Me.ImageListView.TabIndex = 1
        Me.ImageListView.UseCompatibleStateImageBehavior = false
        '
        'BasicGridView1
        '
        Me.BasicGridView1.AllowUserToAddRows = false
        Me.BasicGridView1.AllowUserToDeleteRows = false
        Me.BasicGridView1.AllowUserToOrderColumns = true
        Me.BasicGridView1.AllowUserToResizeRows = false
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238,Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BasicGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.BasicGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238,Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BasicGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.BasicGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BasicGridView1.Location = New System.Drawing.Point(0, 0)
        Me.BasicGridView1.Name = "BasicGridView1"
        Me.BasicGridView1.ReadOnly = true
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238,Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BasicGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.BasicGridView1.RowHeadersWidth = 30
        Me.BasicGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.BasicGridView1.RowTemplate.Height = 18
        Me.BasicGridView1.RowTemplate.ReadOnly = true
        Me.BasicGridView1.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BasicGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.BasicGridView1.Size = New System.Drawing.Size(484, 336)
        Me.BasicGridView1.TabIndex = 0
        Me.BasicGridView1.UseSort = true
        Me.BasicGridView1.ViewName = "buy_item_collection"
        Me.BasicGridView1.ViewProvider = Nothing
        '
        'toolMain
        '
        Me.toolMain.Dock = System.Windows.Forms.DockStyle.None
        Me.toolMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.toolMain.Location = New System.Drawing.Point(3, 0)
        Me.toolMain.Name = "toolMain"
        Me.toolMain.Size = New System.Drawing.Size(112, 25)
        Me.toolMain.TabIndex = 68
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
        'ImageList
        '
        Me.ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImageList.ImageSize = New System.Drawing.Size(96, 96)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmSelectImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 361)
        Me.Controls.Add(Me.ToolStripContainer3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmSelectImage"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Výběr obrázků"
        Me.ToolStripContainer3.ContentPanel.ResumeLayout(false)
        Me.ToolStripContainer3.TopToolStripPanel.ResumeLayout(false)
        Me.ToolStripContainer3.TopToolStripPanel.PerformLayout
        Me.ToolStripContainer3.ResumeLayout(false)
        Me.ToolStripContainer3.PerformLayout
        CType(Me.BasicGridView1,System.ComponentModel.ISupportInitialize).EndInit
        Me.toolMain.ResumeLayout(false)
        Me.toolMain.PerformLayout
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents ToolStripContainer3 As ToolStripContainer
    Friend WithEvents ImageListView As ListView
    Friend WithEvents BasicGridView1 As BasicGridView
    Friend WithEvents toolMain As ToolStrip
    Friend WithEvents tsbOK As ToolStripButton
    Friend WithEvents tsbCancel As ToolStripButton
    Friend WithEvents ImageList As ImageList
End Class
End Namespace
