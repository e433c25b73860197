Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParcelUnitForm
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.UnitPanel = New Parcel.UnitPanel()
        Me.ProductTitleLabel = New System.Windows.Forms.Label()
        Me.ProductParcelTitleLabel = New System.Windows.Forms.Label()
        Me.ProductTitleTextBox = New System.Windows.Forms.TextBox()
        Me.ProductParcelTitleTextBox = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(284, 25)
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
        'UnitPanel
        '
        Me.UnitPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UnitPanel.Location = New System.Drawing.Point(12, 75)
        Me.UnitPanel.Name = "UnitPanel"
        Me.UnitPanel.Size = New System.Drawing.Size(260, 105)
        Me.UnitPanel.TabIndex = 2
        '
        'ProductTitleLabel
        '
        Me.ProductTitleLabel.AutoSize = True
        Me.ProductTitleLabel.Location = New System.Drawing.Point(44, 31)
        Me.ProductTitleLabel.Name = "ProductTitleLabel"
        Me.ProductTitleLabel.Size = New System.Drawing.Size(35, 13)
        Me.ProductTitleLabel.TabIndex = 2
        Me.ProductTitleLabel.Text = "Zboží"
        '
        'ProductParcelTitleLabel
        '
        Me.ProductParcelTitleLabel.AutoSize = True
        Me.ProductParcelTitleLabel.Location = New System.Drawing.Point(41, 52)
        Me.ProductParcelTitleLabel.Name = "ProductParcelTitleLabel"
        Me.ProductParcelTitleLabel.Size = New System.Drawing.Size(38, 13)
        Me.ProductParcelTitleLabel.TabIndex = 5
        Me.ProductParcelTitleLabel.Text = "Balení"
        '
        'ProductTitleTextBox
        '
        Me.ProductTitleTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProductTitleTextBox.Location = New System.Drawing.Point(84, 28)
        Me.ProductTitleTextBox.Name = "ProductTitleTextBox"
        Me.ProductTitleTextBox.ReadOnly = True
        Me.ProductTitleTextBox.Size = New System.Drawing.Size(186, 20)
        Me.ProductTitleTextBox.TabIndex = 0
        '
        'ProductParcelTitleTextBox
        '
        Me.ProductParcelTitleTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProductParcelTitleTextBox.Location = New System.Drawing.Point(84, 49)
        Me.ProductParcelTitleTextBox.Name = "ProductParcelTitleTextBox"
        Me.ProductParcelTitleTextBox.ReadOnly = True
        Me.ProductParcelTitleTextBox.Size = New System.Drawing.Size(186, 20)
        Me.ProductParcelTitleTextBox.TabIndex = 1
        '
        'ParcelUnitForm
        '
        Me.ClientSize = New System.Drawing.Size(284, 192)
        Me.Controls.Add(Me.ProductParcelTitleTextBox)
        Me.Controls.Add(Me.ProductTitleTextBox)
        Me.Controls.Add(Me.ProductParcelTitleLabel)
        Me.Controls.Add(Me.ProductTitleLabel)
        Me.Controls.Add(Me.UnitPanel)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ParcelUnitForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Karta zásilky"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents UnitPanel As Parcel.UnitPanel
    Private WithEvents ProductTitleLabel As System.Windows.Forms.Label
    Private WithEvents ProductParcelTitleLabel As System.Windows.Forms.Label
    Private WithEvents ProductTitleTextBox As System.Windows.Forms.TextBox
    Private WithEvents ProductParcelTitleTextBox As System.Windows.Forms.TextBox
End Class
End Namespace
