Namespace Forms.Integration.Aukro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IntegrationAukroCategoryMappingForm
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
        Me.CategoryListView = New System.Windows.Forms.ListView()
        Me.CategoryPath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.IntegrationCategoryPath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MainToolBar = New System.Windows.Forms.ToolStrip()
        Me.ConfirmButton = New System.Windows.Forms.ToolStripButton()
        Me.DiscardButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveButton = New System.Windows.Forms.ToolStripButton()
        Me.MainToolBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'CategoryListView
        '
        Me.CategoryListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CategoryListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CategoryPath, Me.IntegrationCategoryPath})
        Me.CategoryListView.FullRowSelect = True
        Me.CategoryListView.GridLines = True
        Me.CategoryListView.HideSelection = False
        Me.CategoryListView.Location = New System.Drawing.Point(0, 25)
        Me.CategoryListView.Margin = New System.Windows.Forms.Padding(0)
        Me.CategoryListView.MultiSelect = False
        Me.CategoryListView.Name = "CategoryListView"
        Me.CategoryListView.Size = New System.Drawing.Size(1028, 425)
        Me.CategoryListView.TabIndex = 0
        Me.CategoryListView.UseCompatibleStateImageBehavior = False
        Me.CategoryListView.View = System.Windows.Forms.View.Details
        '
        'CategoryPath
        '
        Me.CategoryPath.Text = "Kategorie"
        Me.CategoryPath.Width = 512
        '
        'IntegrationCategoryPath
        '
        Me.IntegrationCategoryPath.Text = "Kategorie na Aukro.cz"
        Me.IntegrationCategoryPath.Width = 512
        '
        'MainToolBar
        '
        Me.MainToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfirmButton, Me.DiscardButton, Me.ToolStripSeparator1, Me.RemoveButton})
        Me.MainToolBar.Location = New System.Drawing.Point(0, 0)
        Me.MainToolBar.Name = "MainToolBar"
        Me.MainToolBar.Size = New System.Drawing.Size(1028, 25)
        Me.MainToolBar.TabIndex = 68
        Me.MainToolBar.Text = "ToolStrip1"
        '
        'ConfirmButton
        '
        Me.ConfirmButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.ok_16
        Me.ConfirmButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.Size = New System.Drawing.Size(43, 22)
        Me.ConfirmButton.Text = "OK"
        '
        'DiscardButton
        '
        Me.DiscardButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.cancel_16
        Me.DiscardButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DiscardButton.Name = "DiscardButton"
        Me.DiscardButton.Size = New System.Drawing.Size(57, 22)
        Me.DiscardButton.Text = "Zrušit"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'RemoveButton
        '
        Me.RemoveButton.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.remove_16x16
        Me.RemoveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Size = New System.Drawing.Size(65, 22)
        Me.RemoveButton.Text = "Smazat"
        '
        'IntegrationAukroCategoryMappingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 450)
        Me.Controls.Add(Me.MainToolBar)
        Me.Controls.Add(Me.CategoryListView)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "IntegrationAukroCategoryMappingForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mapování kategorií pro Aukro.cz"
        Me.MainToolBar.ResumeLayout(False)
        Me.MainToolBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents CategoryPath As Windows.Forms.ColumnHeader
    Private WithEvents IntegrationCategoryPath As Windows.Forms.ColumnHeader
    Private WithEvents CategoryListView As Windows.Forms.ListView
    Private WithEvents DiscardButton As Windows.Forms.ToolStripButton
    Private WithEvents MainToolBar As ToolStrip
    Private WithEvents ConfirmButton As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Private WithEvents RemoveButton As ToolStripButton
End Class
End Namespace
