Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParcelCarrierForm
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.TypeGroupBox = New System.Windows.Forms.GroupBox()
        Me.tsOutgoing = New System.Windows.Forms.ToolStrip()
        Me.AddButton = New System.Windows.Forms.ToolStripButton()
        Me.EditButton = New System.Windows.Forms.ToolStripButton()
        Me.RemoveButton = New System.Windows.Forms.ToolStripButton()
        Me.TypeBGV = New Ralvaro.App.Desktop.BasicGridView(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TitleAbbreviationTextBox = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.TypeGroupBox.SuspendLayout()
        Me.tsOutgoing.SuspendLayout()
        CType(Me.TypeBGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(334, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Size = New System.Drawing.Size(43, 22)
        Me.tsbOK.Text = "OK"
        Me.tsbOK.ToolTipText = "Zařadí položku do tiskové fronty.    Enter"
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = My.Resources.Resources.cancel_16
        Me.tsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Size = New System.Drawing.Size(57, 22)
        Me.tsbCancel.Text = "Zrušit"
        Me.tsbCancel.ToolTipText = "Zruší změny v tiskové položce.    Esc"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "Název"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleTextBox.Location = New System.Drawing.Point(53, 28)
        Me.TitleTextBox.MaxLength = 255
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(172, 20)
        Me.TitleTextBox.TabIndex = 0
        '
        'TypeGroupBox
        '
        Me.TypeGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TypeGroupBox.Controls.Add(Me.tsOutgoing)
        Me.TypeGroupBox.Controls.Add(Me.TypeBGV)
        Me.TypeGroupBox.Location = New System.Drawing.Point(12, 56)
        Me.TypeGroupBox.Name = "TypeGroupBox"
        Me.TypeGroupBox.Size = New System.Drawing.Size(310, 118)
        Me.TypeGroupBox.TabIndex = 2
        Me.TypeGroupBox.TabStop = False
        Me.TypeGroupBox.Text = "Typy zásilek"
        '
        'tsOutgoing
        '
        Me.tsOutgoing.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddButton, Me.EditButton, Me.RemoveButton})
        Me.tsOutgoing.Location = New System.Drawing.Point(3, 16)
        Me.tsOutgoing.Name = "tsOutgoing"
        Me.tsOutgoing.Size = New System.Drawing.Size(304, 25)
        Me.tsOutgoing.TabIndex = 122
        '
        'AddButton
        '
        Me.AddButton.Image = My.Resources.Resources.add_16x16
        Me.AddButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(58, 22)
        Me.AddButton.Text = "&Přidat"
        '
        'EditButton
        '
        Me.EditButton.Image = My.Resources.Resources.edit_16x16
        Me.EditButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(66, 22)
        Me.EditButton.Text = "&Opravit"
        '
        'RemoveButton
        '
        Me.RemoveButton.Image = My.Resources.Resources.remove_16x16
        Me.RemoveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Size = New System.Drawing.Size(65, 22)
        Me.RemoveButton.Text = "&Smazat"
        '
        'TypeBGV
        '
        Me.TypeBGV.AllowUserToAddRows = False
        Me.TypeBGV.AllowUserToDeleteRows = False
        Me.TypeBGV.AllowUserToOrderColumns = True
        Me.TypeBGV.AllowUserToResizeRows = False
        Me.TypeBGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TypeBGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.TypeBGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TypeBGV.DefaultCellStyle = DataGridViewCellStyle9
        Me.TypeBGV.Location = New System.Drawing.Point(3, 41)
        Me.TypeBGV.Margin = New System.Windows.Forms.Padding(0)
        Me.TypeBGV.Name = "TypeBGV"
        Me.TypeBGV.ReadOnly = True
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TypeBGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.TypeBGV.RowHeadersWidth = 30
        Me.TypeBGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.TypeBGV.RowTemplate.Height = 18
        Me.TypeBGV.RowTemplate.ReadOnly = True
        Me.TypeBGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TypeBGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.TypeBGV.Size = New System.Drawing.Size(304, 74)
        Me.TypeBGV.TabIndex = 121
        Me.TypeBGV.UseSort = True
        Me.TypeBGV.ViewName = "parcel_type"
        Me.TypeBGV.ViewProvider = Nothing
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(231, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "Zkratka"
        '
        'TitleAbbreviationTextBox
        '
        Me.TitleAbbreviationTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleAbbreviationTextBox.Location = New System.Drawing.Point(278, 28)
        Me.TitleAbbreviationTextBox.MaxLength = 255
        Me.TitleAbbreviationTextBox.Name = "TitleAbbreviationTextBox"
        Me.TitleAbbreviationTextBox.Size = New System.Drawing.Size(44, 20)
        Me.TitleAbbreviationTextBox.TabIndex = 1
        '
        'ParcelCarrierForm
        '
        Me.ClientSize = New System.Drawing.Size(334, 186)
        Me.Controls.Add(Me.TitleAbbreviationTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TypeGroupBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(350, 225)
        Me.Name = "ParcelCarrierForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Přepravní služba"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TypeGroupBox.ResumeLayout(False)
        Me.TypeGroupBox.PerformLayout()
        Me.tsOutgoing.ResumeLayout(False)
        Me.tsOutgoing.PerformLayout()
        CType(Me.TypeBGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As ToolStrip
    Private WithEvents tsbOK As ToolStripButton
    Private WithEvents tsbCancel As ToolStripButton
    Friend WithEvents Label3 As Label
    Friend WithEvents TitleTextBox As TextBox
    Private WithEvents TypeGroupBox As GroupBox
    Friend WithEvents tsOutgoing As ToolStrip
    Friend WithEvents AddButton As ToolStripButton
    Friend WithEvents EditButton As ToolStripButton
    Friend WithEvents RemoveButton As ToolStripButton
    Friend WithEvents TypeBGV As BasicGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents TitleAbbreviationTextBox As TextBox
End Class
End Namespace
