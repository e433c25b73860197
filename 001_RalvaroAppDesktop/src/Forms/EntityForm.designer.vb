Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EntityForm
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
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.Grid = New Ralvaro.App.Desktop.BasicGridView(Me.components)
        Me.toolMain = New System.Windows.Forms.ToolStrip()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout
        Me.ToolStripContainer1.SuspendLayout
        CType(Me.Grid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.toolMain.SuspendLayout
        Me.SuspendLayout
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = false
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Grid)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(384, 136)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = false
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = false
        Me.ToolStripContainer1.Size = New System.Drawing.Size(384, 161)
        Me.ToolStripContainer1.TabIndex = 3
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolMain)
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = false
        Me.Grid.AllowUserToDeleteRows = false
        Me.Grid.AllowUserToOrderColumns = true
        Me.Grid.AllowUserToResizeRows = false
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Margin = New System.Windows.Forms.Padding(0)
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = true
        Me.Grid.RowHeadersWidth = 30
        Me.Grid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Grid.RowTemplate.Height = 18
        Me.Grid.RowTemplate.ReadOnly = true
        Me.Grid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(384, 136)
        Me.Grid.TabIndex = 120
        Me.Grid.UseSort = true
        Me.Grid.ViewName = "sell_item"
        Me.Grid.ViewProvider = Nothing
        '
        'toolMain
        '
        Me.toolMain.Dock = System.Windows.Forms.DockStyle.None
        Me.toolMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbCancel})
        Me.toolMain.Location = New System.Drawing.Point(3, 0)
        Me.toolMain.Name = "toolMain"
        Me.toolMain.Size = New System.Drawing.Size(94, 25)
        Me.toolMain.TabIndex = 68
        Me.toolMain.Text = "ToolStrip1"
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = My.Resources.Resources.arrow_turn_left_16
        Me.tsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Size = New System.Drawing.Size(51, 22)
        Me.tsbCancel.Text = "Zpět"
        '
        'frmEntity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 161)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.KeyPreview = true
        Me.MinimumSize = New System.Drawing.Size(300, 200)
        Me.Name = "frmEntity"
        Me.ShowIcon = false
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmEntity"
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(false)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(false)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout
        Me.ToolStripContainer1.ResumeLayout(false)
        Me.ToolStripContainer1.PerformLayout
        CType(Me.Grid,System.ComponentModel.ISupportInitialize).EndInit
        Me.toolMain.ResumeLayout(false)
        Me.toolMain.PerformLayout
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents ToolStripContainer1 As ToolStripContainer
    Friend WithEvents toolMain As ToolStrip
    Friend WithEvents tsbCancel As ToolStripButton
    Friend WithEvents Grid As BasicGridView
End Class
End Namespace
