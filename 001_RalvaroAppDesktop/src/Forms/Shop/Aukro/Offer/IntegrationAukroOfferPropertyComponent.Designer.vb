Namespace Forms.Shop.Aukro.Offer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IntegrationAukroOfferPropertyComponent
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.AutomaticListingCheckBox = New System.Windows.Forms.CheckBox()
        Me.IterativeListingCheckBox = New System.Windows.Forms.CheckBox()
        Me.IterationTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.QuantityNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.StockQuantityCheckBox = New System.Windows.Forms.CheckBox()
        Me.PriceOverrideCheckBox = New System.Windows.Forms.CheckBox()
        Me.PriceNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.BuyNowPriceOverrideCheckBox = New System.Windows.Forms.CheckBox()
        Me.BuyNowPriceNumericUpDown = New System.Windows.Forms.NumericUpDown()
        CType(Me.QuantityNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PriceNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BuyNowPriceNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AutomaticListingCheckBox
        '
        Me.AutomaticListingCheckBox.AutoSize = True
        Me.AutomaticListingCheckBox.Location = New System.Drawing.Point(3, 3)
        Me.AutomaticListingCheckBox.Text = "Vystavovat automaticky"
        Me.AutomaticListingCheckBox.Name = "AutomaticListingCheckBox"
        Me.AutomaticListingCheckBox.TabIndex = 0
        '
        'IterativeListingCheckBox
        '
        Me.IterativeListingCheckBox.AutoSize = True
        Me.IterativeListingCheckBox.Location = New System.Drawing.Point(3, 29)
        Me.IterativeListingCheckBox.Text = "Opakovat vystavení"
        Me.IterativeListingCheckBox.Name = "IterativeListingCheckBox"
        Me.IterativeListingCheckBox.TabIndex = 1
        '
        'IterationTypeComboBox
        '
        Me.IterationTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IterationTypeComboBox.Enabled = False
        Me.IterationTypeComboBox.Items.AddRange(New Object() {"Počáteční množství", "Zbývající množství"})
        Me.IterationTypeComboBox.Location = New System.Drawing.Point(150, 27)
        Me.IterationTypeComboBox.Size = New System.Drawing.Size(160, 21)
        Me.IterationTypeComboBox.Name = "IterationTypeComboBox"
        Me.IterationTypeComboBox.TabIndex = 2
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Location = New System.Drawing.Point(3, 57)
        Me.QuantityLabel.Text = "Množství (ks)"
        Me.QuantityLabel.Name = "QuantityLabel"
        '
        'QuantityNumericUpDown
        '
        Me.QuantityNumericUpDown.Location = New System.Drawing.Point(150, 54)
        Me.QuantityNumericUpDown.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.QuantityNumericUpDown.Size = New System.Drawing.Size(50, 20)
        Me.QuantityNumericUpDown.Name = "QuantityNumericUpDown"
        Me.QuantityNumericUpDown.TabIndex = 4
        '
        'StockQuantityCheckBox
        '
        Me.StockQuantityCheckBox.AutoSize = True
        Me.StockQuantityCheckBox.Location = New System.Drawing.Point(206, 55)
        Me.StockQuantityCheckBox.Text = "Podle skladu"
        Me.StockQuantityCheckBox.Name = "StockQuantityCheckBox"
        Me.StockQuantityCheckBox.TabIndex = 5
        '
        'PriceOverrideCheckBox
        '
        Me.PriceOverrideCheckBox.AutoSize = True
        Me.PriceOverrideCheckBox.Location = New System.Drawing.Point(3, 81)
        Me.PriceOverrideCheckBox.Text = "Vyvolávací cena (Kč)"
        Me.PriceOverrideCheckBox.Name = "PriceOverrideCheckBox"
        Me.PriceOverrideCheckBox.TabIndex = 6
        '
        'PriceNumericUpDown
        '
        Me.PriceNumericUpDown.DecimalPlaces = 2
        Me.PriceNumericUpDown.Enabled = False
        Me.PriceNumericUpDown.Location = New System.Drawing.Point(150, 80)
        Me.PriceNumericUpDown.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.PriceNumericUpDown.Size = New System.Drawing.Size(100, 20)
        Me.PriceNumericUpDown.Name = "PriceNumericUpDown"
        Me.PriceNumericUpDown.TabIndex = 7
        '
        'BuyNowPriceOverrideCheckBox
        '
        Me.BuyNowPriceOverrideCheckBox.AutoSize = True
        Me.BuyNowPriceOverrideCheckBox.Location = New System.Drawing.Point(3, 107)
        Me.BuyNowPriceOverrideCheckBox.Text = "Cena Kup teď (Kč)"
        Me.BuyNowPriceOverrideCheckBox.Name = "BuyNowPriceOverrideCheckBox"
        Me.BuyNowPriceOverrideCheckBox.TabIndex = 8
        '
        'BuyNowPriceNumericUpDown
        '
        Me.BuyNowPriceNumericUpDown.DecimalPlaces = 2
        Me.BuyNowPriceNumericUpDown.Enabled = False
        Me.BuyNowPriceNumericUpDown.Location = New System.Drawing.Point(150, 106)
        Me.BuyNowPriceNumericUpDown.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.BuyNowPriceNumericUpDown.Size = New System.Drawing.Size(100, 20)
        Me.BuyNowPriceNumericUpDown.Name = "BuyNowPriceNumericUpDown"
        Me.BuyNowPriceNumericUpDown.TabIndex = 9
        '
        'IntegrationAukroOfferPropertyComponent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.AutomaticListingCheckBox)
        Me.Controls.Add(Me.IterativeListingCheckBox)
        Me.Controls.Add(Me.IterationTypeComboBox)
        Me.Controls.Add(Me.QuantityLabel)
        Me.Controls.Add(Me.QuantityNumericUpDown)
        Me.Controls.Add(Me.StockQuantityCheckBox)
        Me.Controls.Add(Me.PriceOverrideCheckBox)
        Me.Controls.Add(Me.PriceNumericUpDown)
        Me.Controls.Add(Me.BuyNowPriceOverrideCheckBox)
        Me.Controls.Add(Me.BuyNowPriceNumericUpDown)
        Me.Name = "IntegrationAukroOfferPropertyComponent"
        Me.Size = New System.Drawing.Size(330, 132)
        CType(Me.QuantityNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PriceNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BuyNowPriceNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents AutomaticListingCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents IterativeListingCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents IterationTypeComboBox As System.Windows.Forms.ComboBox
    Private WithEvents QuantityLabel As System.Windows.Forms.Label
    Private WithEvents QuantityNumericUpDown As System.Windows.Forms.NumericUpDown
    Private WithEvents StockQuantityCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents PriceOverrideCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents PriceNumericUpDown As System.Windows.Forms.NumericUpDown
    Private WithEvents BuyNowPriceOverrideCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents BuyNowPriceNumericUpDown As System.Windows.Forms.NumericUpDown
End Class
End Namespace
