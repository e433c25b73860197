Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SellActionForm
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
        Me.ActionToolBar = New System.Windows.Forms.ToolStrip()
        Me.CloseButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RunButton = New System.Windows.Forms.ToolStripButton()
        Me.ActionListView = New System.Windows.Forms.ListView()
        Me.IdColumnHeader = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ItemColumnHeader = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CustomerColumnHeader = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.StatusColumnHeader = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DeliveryColumnHeader = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PaymentColumnHeader = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PriceColumnHeader = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DateColumnHeader = DirectCast(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.ActionToolBar.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ActionToolBar
        '
        Me.ActionToolBar.Dock = System.Windows.Forms.DockStyle.None
        Me.ActionToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseButton, Me.ToolStripSeparator1, Me.RunButton})
        Me.ActionToolBar.Location = New System.Drawing.Point(3, 0)
        Me.ActionToolBar.Name = "ActionToolBar"
        Me.ActionToolBar.Size = New System.Drawing.Size(187, 25)
        Me.ActionToolBar.TabIndex = 0
        '
        'CloseButton
        '
        Me.CloseButton.Image = My.Resources.Resources.arrow_turn_left_16
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(51, 22)
        Me.CloseButton.Text = "Zpět"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'RunButton
        '
        Me.RunButton.Enabled = False
        Me.RunButton.Image = My.Resources.Resources.play
        Me.RunButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(87, 22)
        Me.RunButton.Text = "Spustit akci"
        Me.RunButton.ToolTipText = "Spustit vybrané akce. (F5)"
        '
        'ActionListView
        '
        Me.ActionListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.IdColumnHeader, Me.ItemColumnHeader, Me.CustomerColumnHeader, Me.StatusColumnHeader, Me.DeliveryColumnHeader, Me.PaymentColumnHeader, Me.PriceColumnHeader, Me.DateColumnHeader})
        Me.ActionListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActionListView.FullRowSelect = True
        Me.ActionListView.Location = New System.Drawing.Point(0, 0)
        Me.ActionListView.Name = "ActionListView"
        Me.ActionListView.Size = New System.Drawing.Size(624, 256)
        Me.ActionListView.TabIndex = 0
        Me.ActionListView.UseCompatibleStateImageBehavior = False
        Me.ActionListView.View = System.Windows.Forms.View.Details
        '
        'IdColumnHeader
        '
        Me.IdColumnHeader.Text = "ID"
        Me.IdColumnHeader.Width = 40
        '
        'ItemColumnHeader
        '
        Me.ItemColumnHeader.DisplayIndex = 7
        Me.ItemColumnHeader.Text = "Položka"
        Me.ItemColumnHeader.Width = 100
        '
        'CustomerColumnHeader
        '
        Me.CustomerColumnHeader.DisplayIndex = 1
        Me.CustomerColumnHeader.Text = "Zákazník"
        Me.CustomerColumnHeader.Width = 120
        '
        'StatusColumnHeader
        '
        Me.StatusColumnHeader.DisplayIndex = 2
        Me.StatusColumnHeader.Text = "Stav"
        '
        'DeliveryColumnHeader
        '
        Me.DeliveryColumnHeader.DisplayIndex = 3
        Me.DeliveryColumnHeader.Text = "Doprava"
        '
        'PaymentColumnHeader
        '
        Me.PaymentColumnHeader.DisplayIndex = 4
        Me.PaymentColumnHeader.Text = "Platba"
        '
        'PriceColumnHeader
        '
        Me.PriceColumnHeader.Text = "Cena"
        Me.PriceColumnHeader.Width = 80
        '
        'DateColumnHeader
        '
        Me.DateColumnHeader.DisplayIndex = 5
        Me.DateColumnHeader.Text = "Datum"
        Me.DateColumnHeader.Width = 80
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.AutoScroll = True
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ActionListView)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(624, 256)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(624, 281)
        Me.ToolStripContainer1.TabIndex = 1
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ActionToolBar)
        '
        'SellActionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 281)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "SellActionForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Automatizace objednávek"
        Me.ActionToolBar.ResumeLayout(False)
        Me.ActionToolBar.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ActionListView As System.Windows.Forms.ListView
    Private WithEvents ActionToolBar As System.Windows.Forms.ToolStrip
    Private WithEvents CloseButton As System.Windows.Forms.ToolStripButton
    Private WithEvents IdColumnHeader As System.Windows.Forms.ColumnHeader
    Private WithEvents CustomerColumnHeader As System.Windows.Forms.ColumnHeader
    Private WithEvents StatusColumnHeader As System.Windows.Forms.ColumnHeader
    Private WithEvents DeliveryColumnHeader As System.Windows.Forms.ColumnHeader
    Private WithEvents PaymentColumnHeader As System.Windows.Forms.ColumnHeader
    Private WithEvents PriceColumnHeader As System.Windows.Forms.ColumnHeader
    Private WithEvents DateColumnHeader As System.Windows.Forms.ColumnHeader
    Private WithEvents ItemColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents RunButton As System.Windows.Forms.ToolStripButton
End Class
End Namespace
