Namespace Forms.Shop.Aukro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemModifyForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.PriceCheckBox = New System.Windows.Forms.CheckBox()
        Me.PriceTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.PriceNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.QuantityCheckBox = New System.Windows.Forms.CheckBox()
        Me.QuantityTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.QuantityNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.tsMain.SuspendLayout()
        CType(Me.PriceNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuantityNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(334, 25)
        Me.tsMain.TabIndex = 6
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Text = "OK"
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = My.Resources.Resources.cancel_16
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Text = "Zrušit"
        '
        'PriceCheckBox
        '
        Me.PriceCheckBox.AutoSize = True
        Me.PriceCheckBox.Location = New System.Drawing.Point(12, 38)
        Me.PriceCheckBox.Name = "PriceCheckBox"
        Me.PriceCheckBox.TabIndex = 0
        Me.PriceCheckBox.Text = "Změnit cenu"
        '
        'PriceTypeComboBox
        '
        Me.PriceTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PriceTypeComboBox.Enabled = False
        Me.PriceTypeComboBox.Items.AddRange(New Object() {"Nastavit na (Kč)", "Změnit o (Kč)", "Procento ceny (%)"})
        Me.PriceTypeComboBox.Location = New System.Drawing.Point(120, 36)
        Me.PriceTypeComboBox.Name = "PriceTypeComboBox"
        Me.PriceTypeComboBox.Size = New System.Drawing.Size(110, 21)
        Me.PriceTypeComboBox.TabIndex = 1
        '
        'PriceNumericUpDown
        '
        Me.PriceNumericUpDown.DecimalPlaces = 2
        Me.PriceNumericUpDown.Enabled = False
        Me.PriceNumericUpDown.Location = New System.Drawing.Point(236, 37)
        Me.PriceNumericUpDown.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.PriceNumericUpDown.Minimum = New Decimal(New Integer() {9999999, 0, 0, -2147483648})
        Me.PriceNumericUpDown.Name = "PriceNumericUpDown"
        Me.PriceNumericUpDown.Size = New System.Drawing.Size(86, 20)
        Me.PriceNumericUpDown.TabIndex = 2
        '
        'QuantityCheckBox
        '
        Me.QuantityCheckBox.AutoSize = True
        Me.QuantityCheckBox.Location = New System.Drawing.Point(12, 68)
        Me.QuantityCheckBox.Name = "QuantityCheckBox"
        Me.QuantityCheckBox.TabIndex = 3
        Me.QuantityCheckBox.Text = "Změnit množství"
        '
        'QuantityTypeComboBox
        '
        Me.QuantityTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QuantityTypeComboBox.Enabled = False
        Me.QuantityTypeComboBox.Items.AddRange(New Object() {"Nastavit na (ks)", "Změnit o (ks)"})
        Me.QuantityTypeComboBox.Location = New System.Drawing.Point(120, 66)
        Me.QuantityTypeComboBox.Name = "QuantityTypeComboBox"
        Me.QuantityTypeComboBox.Size = New System.Drawing.Size(110, 21)
        Me.QuantityTypeComboBox.TabIndex = 4
        '
        'QuantityNumericUpDown
        '
        Me.QuantityNumericUpDown.Enabled = False
        Me.QuantityNumericUpDown.Location = New System.Drawing.Point(236, 67)
        Me.QuantityNumericUpDown.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.QuantityNumericUpDown.Minimum = New Decimal(New Integer() {999, 0, 0, -2147483648})
        Me.QuantityNumericUpDown.Name = "QuantityNumericUpDown"
        Me.QuantityNumericUpDown.Size = New System.Drawing.Size(86, 20)
        Me.QuantityNumericUpDown.TabIndex = 5
        '
        'ItemModifyForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 101)
        Me.Controls.Add(Me.QuantityNumericUpDown)
        Me.Controls.Add(Me.QuantityTypeComboBox)
        Me.Controls.Add(Me.QuantityCheckBox)
        Me.Controls.Add(Me.PriceNumericUpDown)
        Me.Controls.Add(Me.PriceTypeComboBox)
        Me.Controls.Add(Me.PriceCheckBox)
        Me.Controls.Add(Me.tsMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ItemModifyForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Změna nabídek na Aukro.cz"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        CType(Me.PriceNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuantityNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents tsMain As System.Windows.Forms.ToolStrip
    Private WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Private WithEvents PriceCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents PriceTypeComboBox As System.Windows.Forms.ComboBox
    Private WithEvents PriceNumericUpDown As System.Windows.Forms.NumericUpDown
    Private WithEvents QuantityCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents QuantityTypeComboBox As System.Windows.Forms.ComboBox
    Private WithEvents QuantityNumericUpDown As System.Windows.Forms.NumericUpDown
End Class
End Namespace
