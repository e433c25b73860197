Namespace Forms.Sell
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemFormWithUnit
    Inherits BindingForm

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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.PriceControl = New Ralvaro.App.Desktop.Controls.PriceControl()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtQuantityTotal = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtQuantitySerial = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtQuantity = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbProduct = New System.Windows.Forms.ToolStripButton()
        Me.tsbShopAukro = New System.Windows.Forms.ToolStripButton()
        Me.tsbParameter = New System.Windows.Forms.ToolStripButton()
        Me.SerialPanel = New Ralvaro.App.Desktop.Controls.SerialPanel()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Platform.Database.BuyItem)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.PriceControl)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dtpDate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtTitle)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SerialPanel)
        Me.SplitContainer1.Panel2MinSize = 0
        Me.SplitContainer1.Size = New System.Drawing.Size(318, 372)
        Me.SplitContainer1.SplitterDistance = 228
        Me.SplitContainer1.TabIndex = 86
        '
        'PriceControl
        '
        Me.PriceControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PriceControl.Location = New System.Drawing.Point(56, 57)
        Me.PriceControl.MaximumSize = New System.Drawing.Size(286, 21)
        Me.PriceControl.MinimumSize = New System.Drawing.Size(250, 21)
        Me.PriceControl.Name = "PriceControl"
        Me.PriceControl.Size = New System.Drawing.Size(250, 21)
        Me.PriceControl.TabIndex = 108
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtQuantityTotal)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtQuantitySerial)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtQuantity)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 119)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(294, 96)
        Me.GroupBox1.TabIndex = 102
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Počet"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DimGray
        Me.Panel1.Location = New System.Drawing.Point(17, 62)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(230, 2)
        Me.Panel1.TabIndex = 107
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(229, 69)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 106
        Me.Label12.Text = "ks"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(75, 69)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 13)
        Me.Label13.TabIndex = 105
        Me.Label13.Text = "Celkem"
        '
        'txtQuantityTotal
        '
        Me.txtQuantityTotal.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Quantity", True))
        Me.txtQuantityTotal.Enabled = False
        Me.txtQuantityTotal.Location = New System.Drawing.Point(123, 66)
        Me.txtQuantityTotal.Name = "txtQuantityTotal"
        Me.txtQuantityTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtQuantityTotal.TabIndex = 104
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(229, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(18, 13)
        Me.Label10.TabIndex = 103
        Me.Label10.Text = "ks"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(98, 13)
        Me.Label11.TabIndex = 102
        Me.Label11.Text = "Se seriovým číslem"
        '
        'txtQuantitySerial
        '
        Me.txtQuantitySerial.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "QuantityWithUnit", True))
        Me.txtQuantitySerial.Enabled = False
        Me.txtQuantitySerial.Location = New System.Drawing.Point(123, 40)
        Me.txtQuantitySerial.Name = "txtQuantitySerial"
        Me.txtQuantitySerial.Size = New System.Drawing.Size(100, 20)
        Me.txtQuantitySerial.TabIndex = 101
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(229, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "ks"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 99
        Me.Label1.Text = "Bez seriového čísla"
        '
        'txtQuantity
        '
        Me.txtQuantity.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "QuantityWithoutUnit", True))
        Me.txtQuantity.Location = New System.Drawing.Point(123, 19)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(100, 20)
        Me.txtQuantity.TabIndex = 98
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 98
        Me.Label6.Text = "Datum"
        '
        'dtpDate
        '
        Me.dtpDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "Date", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "d"))
        Me.dtpDate.Location = New System.Drawing.Point(56, 84)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(250, 20)
        Me.dtpDate.TabIndex = 91
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 95
        Me.Label3.Text = "Název"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "Cena"
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Title", True))
        Me.txtTitle.Location = New System.Drawing.Point(56, 32)
        Me.txtTitle.MaxLength = 255
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(250, 20)
        Me.txtTitle.TabIndex = 86
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.ToolStripSeparator1, Me.tsbProduct, Me.tsbShopAukro, Me.tsbParameter})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(318, 25)
        Me.ToolStrip1.TabIndex = 92
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'tsbProduct
        '
        Me.tsbProduct.Image = My.Resources.Resources.package_16
        Me.tsbProduct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProduct.Name = "tsbProduct"
        Me.tsbProduct.Size = New System.Drawing.Size(56, 22)
        Me.tsbProduct.Text = "Z&boží"
        '
        'tsbShopAukro
        '
        Me.tsbShopAukro.Image = My.Resources.Resources.aukro_16
        Me.tsbShopAukro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShopAukro.Name = "tsbShopAukro"
        Me.tsbShopAukro.Size = New System.Drawing.Size(73, 22)
        Me.tsbShopAukro.Text = "&Aukro.cz"
        Me.tsbShopAukro.ToolTipText = "Zobrazit detaily prodeje na Aukro.cz"
        '
        'tsbParameter
        '
        Me.tsbParameter.Image = My.Resources.Resources.property_16
        Me.tsbParameter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbParameter.Name = "tsbParameter"
        Me.tsbParameter.Size = New System.Drawing.Size(81, 20)
        Me.tsbParameter.Text = "&Parametry"
        '
        'SerialPanel
        '
        Me.SerialPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SerialPanel.Location = New System.Drawing.Point(0, 3)
        Me.SerialPanel.Name = "SerialPanel"
        Me.SerialPanel.Size = New System.Drawing.Size(318, 137)
        Me.SerialPanel.TabIndex = 0
        '
        'ItemFormWithUnit
        '
        Me.ClientSize = New System.Drawing.Size(318, 372)
        Me.Controls.Add(Me.SplitContainer1)
        Me.DataSource = GetType(Ralvaro.Platform.Database.BuyItem)
        Me.MinimumSize = New System.Drawing.Size(334, 410)
        Me.Name = "ItemFormWithUnit"
        Me.Text = "Položka objednávky"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtQuantitySerial As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtQuantity As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtQuantityTotal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents SerialPanel As Ralvaro.App.Desktop.Controls.SerialPanel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbProduct As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbShopAukro As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbParameter As System.Windows.Forms.ToolStripButton
    Private WithEvents PriceControl As Ralvaro.App.Desktop.Controls.PriceControl

End Class
End Namespace
