Namespace Forms.Product
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImagePanel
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
        Me.ToolStripContainer3 = New System.Windows.Forms.ToolStripContainer()
        Me.ImageListView = New System.Windows.Forms.ListView()
        Me.BasicGridView1 = New Ralvaro.App.Desktop.BasicGridView(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbImageUpload = New System.Windows.Forms.ToolStripButton()
        Me.tsbImageDownload = New System.Windows.Forms.ToolStripButton()
        Me.tsbImageRemove = New System.Windows.Forms.ToolStripButton()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripContainer3.ContentPanel.SuspendLayout()
        Me.ToolStripContainer3.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer3.SuspendLayout()
        CType(Me.BasicGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer3
        '
        Me.ToolStripContainer3.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer3.ContentPanel
        '
        Me.ToolStripContainer3.ContentPanel.Controls.Add(Me.ImageListView)
        Me.ToolStripContainer3.ContentPanel.Controls.Add(Me.BasicGridView1)
        Me.ToolStripContainer3.ContentPanel.Size = New System.Drawing.Size(413, 475)
        Me.ToolStripContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer3.LeftToolStripPanelVisible = False
        Me.ToolStripContainer3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer3.Name = "ToolStripContainer3"
        Me.ToolStripContainer3.RightToolStripPanelVisible = False
        Me.ToolStripContainer3.Size = New System.Drawing.Size(413, 500)
        Me.ToolStripContainer3.TabIndex = 1
        Me.ToolStripContainer3.Text = "ToolStripContainer3"
        '
        'ToolStripContainer3.TopToolStripPanel
        '
        Me.ToolStripContainer3.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'ImageListView
        '
        Me.ImageListView.AllowDrop = True
        Me.ImageListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ImageListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageListView.LargeImageList = Me.ImageList
        Me.ImageListView.Location = New System.Drawing.Point(0, 0)
        Me.ImageListView.Name = "ImageListView"
        Me.ImageListView.Size = New System.Drawing.Size(413, 475)
        Me.ImageListView.TabIndex = 1
        Me.ImageListView.UseCompatibleStateImageBehavior = False
        '
        'BasicGridView1
        '
        Me.BasicGridView1.AllowUserToAddRows = False
        Me.BasicGridView1.AllowUserToDeleteRows = False
        Me.BasicGridView1.AllowUserToOrderColumns = True
        Me.BasicGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BasicGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.BasicGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BasicGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.BasicGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BasicGridView1.Location = New System.Drawing.Point(0, 0)
        Me.BasicGridView1.Name = "BasicGridView1"
        Me.BasicGridView1.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BasicGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.BasicGridView1.RowHeadersWidth = 30
        Me.BasicGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.BasicGridView1.RowTemplate.Height = 18
        Me.BasicGridView1.RowTemplate.ReadOnly = True
        Me.BasicGridView1.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BasicGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.BasicGridView1.Size = New System.Drawing.Size(413, 475)
        Me.BasicGridView1.TabIndex = 0
        Me.BasicGridView1.UseSort = True
        Me.BasicGridView1.ViewName = "buy_item_collection"
        Me.BasicGridView1.ViewProvider = Nothing
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbImageUpload, Me.tsbImageDownload, Me.tsbImageRemove})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(197, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'tsbImageUpload
        '
        Me.tsbImageUpload.Image = My.Resources.Resources.upload_16
        Me.tsbImageUpload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImageUpload.Name = "tsbImageUpload"
        Me.tsbImageUpload.Size = New System.Drawing.Size(63, 22)
        Me.tsbImageUpload.Text = "&Nahrát"
        Me.tsbImageUpload.ToolTipText = "Nahrát nový obrázek (Alt+N)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí dialog pro nahrání obrázku" &
    " z počítače."
        '
        'tsbImageDownload
        '
        Me.tsbImageDownload.Image = My.Resources.Resources.download_16
        Me.tsbImageDownload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImageDownload.Name = "tsbImageDownload"
        Me.tsbImageDownload.Size = New System.Drawing.Size(57, 22)
        Me.tsbImageDownload.Text = "&Uložit"
        Me.tsbImageDownload.ToolTipText = "Uložit obrázek (Alt+U)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí dialog pro uložení vybraného obrázku" &
    " do počítače." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'tsbImageRemove
        '
        Me.tsbImageRemove.Image = My.Resources.Resources.remove_16x16
        Me.tsbImageRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImageRemove.Name = "tsbImageRemove"
        Me.tsbImageRemove.Size = New System.Drawing.Size(65, 22)
        Me.tsbImageRemove.Text = "&Smazat"
        Me.tsbImageRemove.ToolTipText = "Smazat obrázek (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Odstraní vybraný obrázek." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ImageList
        '
        Me.ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImageList.ImageSize = New System.Drawing.Size(96, 96)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImagePanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStripContainer3)
        Me.Name = "ImagePanel"
        Me.Size = New System.Drawing.Size(413, 500)
        Me.ToolStripContainer3.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer3.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer3.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer3.ResumeLayout(False)
        Me.ToolStripContainer3.PerformLayout()
        CType(Me.BasicGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripContainer3 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ImageListView As System.Windows.Forms.ListView
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents BasicGridView1 As Ralvaro.App.Desktop.BasicGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbImageUpload As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbImageDownload As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbImageRemove As System.Windows.Forms.ToolStripButton
End Class
End Namespace
