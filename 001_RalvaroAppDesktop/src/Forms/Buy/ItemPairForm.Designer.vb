Namespace Forms.Buy
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemPairForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.Grid = New Ralvaro.App.Desktop.BasicGridView(Me.components)
        Me.toolMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPair = New System.Windows.Forms.ToolStripButton()
        Me.tsbNotPair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.toolMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Grid)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(384, 137)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(384, 162)
        Me.ToolStripContainer1.TabIndex = 3
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolMain)
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.AllowUserToOrderColumns = True
        Me.Grid.AllowUserToResizeRows = False
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        Me.Grid.RowHeadersWidth = 30
        Me.Grid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Grid.RowTemplate.Height = 18
        Me.Grid.RowTemplate.ReadOnly = True
        Me.Grid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(384, 137)
        Me.Grid.TabIndex = 0
        Me.Grid.UseSort = True
        Me.Grid.ViewName = Nothing
        Me.Grid.ViewProvider = Nothing
        '
        'toolMain
        '
        Me.toolMain.Dock = System.Windows.Forms.DockStyle.None
        Me.toolMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.ToolStripSeparator1, Me.tsbPair, Me.tsbNotPair})
        Me.toolMain.Location = New System.Drawing.Point(3, 0)
        Me.toolMain.Name = "toolMain"
        Me.toolMain.Size = New System.Drawing.Size(305, 25)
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbPair
        '
        Me.tsbPair.Image = My.Resources.Resources.link_add_16
        Me.tsbPair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPair.Name = "tsbPair"
        Me.tsbPair.Size = New System.Drawing.Size(73, 22)
        Me.tsbPair.Text = "&Spárovat"
        '
        'tsbNotPair
        '
        Me.tsbNotPair.Image = My.Resources.Resources.link_delete_16
        Me.tsbNotPair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNotPair.Name = "tsbNotPair"
        Me.tsbNotPair.Size = New System.Drawing.Size(83, 22)
        Me.tsbNotPair.Text = "&Odpárovat"
        '
        'frmItemBuyPair
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 162)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(400, 200)
        Me.Name = "frmItemBuyPair"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Párování položek"
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.toolMain.ResumeLayout(False)
        Me.toolMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents toolMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Grid As Ralvaro.App.Desktop.BasicGridView
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tsbPair As ToolStripButton
    Friend WithEvents tsbNotPair As ToolStripButton
End Class
End Namespace
