Namespace Forms.Product
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class ConfigurationForm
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
            Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
            Me.BackButton = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.HistoryButton = New System.Windows.Forms.ToolStripButton()
            Me.ParameterListView = New System.Windows.Forms.ListView()
            Me.Key = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
            Me.Value = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.QuantityOrderedLabel = New System.Windows.Forms.Label()
            Me.QuantityToOrderLabel = New System.Windows.Forms.Label()
            Me.Label23 = New System.Windows.Forms.Label()
            Me.Label21 = New System.Windows.Forms.Label()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.QuantityStockLabel = New System.Windows.Forms.Label()
            Me.ToolStrip1.SuspendLayout()
            Me.GroupBox1.SuspendLayout()
            Me.SuspendLayout()
            '
            'ToolStrip1
            '
            Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackButton, Me.ToolStripSeparator1, Me.HistoryButton})
            Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStrip1.Name = "ToolStrip1"
            Me.ToolStrip1.Size = New System.Drawing.Size(219, 25)
            Me.ToolStrip1.TabIndex = 0
            Me.ToolStrip1.Text = "ToolStrip1"
            '
            'BackButton
            '
            Me.BackButton.Image = My.Resources.Resources.arrow_turn_left_16
            Me.BackButton.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.BackButton.Name = "BackButton"
            Me.BackButton.Size = New System.Drawing.Size(51, 22)
            Me.BackButton.Text = "Zpět"
            Me.BackButton.ToolTipText = "Zařadí položku do tiskové fronty.    Enter"
            '
            'ToolStripSeparator1
            '
            Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
            Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
            '
            'HistoryButton
            '
            Me.HistoryButton.Image = My.Resources.Resources.history_16
            Me.HistoryButton.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.HistoryButton.Name = "HistoryButton"
            Me.HistoryButton.Size = New System.Drawing.Size(68, 22)
            Me.HistoryButton.Text = "&Historie"
            '
            'ParameterListView
            '
            Me.ParameterListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ParameterListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Key, Me.Value})
            Me.ParameterListView.FullRowSelect = True
            Me.ParameterListView.Location = New System.Drawing.Point(13, 28)
            Me.ParameterListView.MultiSelect = False
            Me.ParameterListView.Name = "ParameterListView"
            Me.ParameterListView.ShowGroups = False
            Me.ParameterListView.Size = New System.Drawing.Size(194, 176)
            Me.ParameterListView.TabIndex = 1
            Me.ParameterListView.UseCompatibleStateImageBehavior = False
            Me.ParameterListView.View = System.Windows.Forms.View.Details
            '
            'Key
            '
            Me.Key.Text = "Parametr"
            Me.Key.Width = 107
            '
            'Value
            '
            Me.Value.Text = "Hodnota"
            Me.Value.Width = 82
            '
            'GroupBox1
            '
            Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.GroupBox1.Controls.Add(Me.QuantityOrderedLabel)
            Me.GroupBox1.Controls.Add(Me.QuantityToOrderLabel)
            Me.GroupBox1.Controls.Add(Me.Label23)
            Me.GroupBox1.Controls.Add(Me.Label21)
            Me.GroupBox1.Controls.Add(Me.Label9)
            Me.GroupBox1.Controls.Add(Me.QuantityStockLabel)
            Me.GroupBox1.Location = New System.Drawing.Point(13, 210)
            Me.GroupBox1.Name = "GroupBox1"
            Me.GroupBox1.Size = New System.Drawing.Size(194, 74)
            Me.GroupBox1.TabIndex = 2
            Me.GroupBox1.TabStop = False
            Me.GroupBox1.Text = "Množství"
            '
            'QuantityOrderedLabel
            '
            Me.QuantityOrderedLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.QuantityOrderedLabel.Location = New System.Drawing.Point(86, 51)
            Me.QuantityOrderedLabel.Name = "QuantityOrderedLabel"
            Me.QuantityOrderedLabel.Size = New System.Drawing.Size(102, 13)
            Me.QuantityOrderedLabel.TabIndex = 6
            Me.QuantityOrderedLabel.Text = "QuantityOrderedLabel"
            Me.QuantityOrderedLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'QuantityToOrderLabel
            '
            Me.QuantityToOrderLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.QuantityToOrderLabel.Location = New System.Drawing.Point(83, 35)
            Me.QuantityToOrderLabel.Name = "QuantityToOrderLabel"
            Me.QuantityToOrderLabel.Size = New System.Drawing.Size(105, 13)
            Me.QuantityToOrderLabel.TabIndex = 7
            Me.QuantityToOrderLabel.Text = "QuantityToOrderLabel"
            Me.QuantityToOrderLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'Label23
            '
            Me.Label23.AutoSize = True
            Me.Label23.Location = New System.Drawing.Point(9, 51)
            Me.Label23.Name = "Label23"
            Me.Label23.Size = New System.Drawing.Size(62, 13)
            Me.Label23.TabIndex = 8
            Me.Label23.Text = "Objednáno:"
            '
            'Label21
            '
            Me.Label21.AutoSize = True
            Me.Label21.Location = New System.Drawing.Point(9, 35)
            Me.Label21.Name = "Label21"
            Me.Label21.Size = New System.Drawing.Size(68, 13)
            Me.Label21.TabIndex = 9
            Me.Label21.Text = "K objednání:"
            '
            'Label9
            '
            Me.Label9.AutoSize = True
            Me.Label9.Location = New System.Drawing.Point(9, 19)
            Me.Label9.Name = "Label9"
            Me.Label9.Size = New System.Drawing.Size(51, 13)
            Me.Label9.TabIndex = 4
            Me.Label9.Text = "Skladem:"
            '
            'QuantityStockLabel
            '
            Me.QuantityStockLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.QuantityStockLabel.Location = New System.Drawing.Point(86, 19)
            Me.QuantityStockLabel.Name = "QuantityStockLabel"
            Me.QuantityStockLabel.Size = New System.Drawing.Size(102, 13)
            Me.QuantityStockLabel.TabIndex = 5
            Me.QuantityStockLabel.Text = "QuantityStockLabel"
            Me.QuantityStockLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'ConfigurationForm
            '
            Me.ClientSize = New System.Drawing.Size(219, 296)
            Me.Controls.Add(Me.GroupBox1)
            Me.Controls.Add(Me.ParameterListView)
            Me.Controls.Add(Me.ToolStrip1)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.KeyPreview = True
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "ConfigurationForm"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Konfigurace zboží"
            Me.ToolStrip1.ResumeLayout(False)
            Me.ToolStrip1.PerformLayout()
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox1.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Private WithEvents ToolStrip1 As ToolStrip
        Private WithEvents BackButton As ToolStripButton
        Private WithEvents ParameterListView As ListView
        Private WithEvents Key As ColumnHeader
        Private WithEvents Value As ColumnHeader
        Private WithEvents GroupBox1 As GroupBox
        Private WithEvents Label9 As Label
        Private WithEvents QuantityStockLabel As Label
        Private WithEvents QuantityOrderedLabel As Label
        Private WithEvents QuantityToOrderLabel As Label
        Private WithEvents Label23 As Label
        Private WithEvents Label21 As Label
        Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
        Friend WithEvents HistoryButton As ToolStripButton
    End Class
End Namespace
