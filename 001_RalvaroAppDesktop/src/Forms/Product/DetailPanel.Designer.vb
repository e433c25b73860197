Namespace Forms.Product
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DetailPanel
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PlaceTextBox = New System.Windows.Forms.TextBox()
        Me.BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.CodeLabel = New System.Windows.Forms.Label()
        Me.SkuTextBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.EanTextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblLastBuyDate = New System.Windows.Forms.Label()
        Me.lblLastBuyPrice = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblTotalBuy = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblLastSellDate = New System.Windows.Forms.Label()
        Me.lblLastSellPrice = New System.Windows.Forms.Label()
        Me.lblTotalSell = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.QuantityErrorLabel = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SellItemOngoingQuantityLabel = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblQuantityOrdered = New System.Windows.Forms.Label()
        Me.lblQuantityToOrder = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.QuantityAvailableLabel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblServisPercentage = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblQuantityOnStock = New System.Windows.Forms.Label()
        Me.chartPrice = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PriceTextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.WeightLabel = New System.Windows.Forms.Label()
        Me.WeightPanel = New Ralvaro.App.Desktop.Controls.WeightPanel()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.chartPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Umístění"
        '
        'PlaceTextBox
        '
        Me.PlaceTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Place", True))
        Me.PlaceTextBox.Location = New System.Drawing.Point(70, 91)
        Me.PlaceTextBox.MaxLength = 50
        Me.PlaceTextBox.Name = "PlaceTextBox"
        Me.PlaceTextBox.Size = New System.Drawing.Size(128, 20)
        Me.PlaceTextBox.TabIndex = 1007
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Platform.Database.Product)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(35, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 13)
        Me.Label17.TabIndex = 1008
        Me.Label17.Text = "SKU"
        '
        'CodeTextBox
        '
        Me.CodeTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Code", True))
        Me.CodeTextBox.Location = New System.Drawing.Point(70, 25)
        Me.CodeTextBox.MaxLength = 255
        Me.CodeTextBox.Name = "CodeTextBox"
        Me.CodeTextBox.Size = New System.Drawing.Size(128, 20)
        Me.CodeTextBox.TabIndex = 1004
        '
        'CodeLabel
        '
        Me.CodeLabel.AutoSize = True
        Me.CodeLabel.Location = New System.Drawing.Point(38, 28)
        Me.CodeLabel.Name = "CodeLabel"
        Me.CodeLabel.Size = New System.Drawing.Size(26, 13)
        Me.CodeLabel.TabIndex = 1009
        Me.CodeLabel.Text = "Kód"
        '
        'SkuTextBox
        '
        Me.SkuTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "SKU", True))
        Me.SkuTextBox.Location = New System.Drawing.Point(70, 69)
        Me.SkuTextBox.MaxLength = 50
        Me.SkuTextBox.Name = "SkuTextBox"
        Me.SkuTextBox.Size = New System.Drawing.Size(128, 20)
        Me.SkuTextBox.TabIndex = 1006
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(35, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 13)
        Me.Label8.TabIndex = 1010
        Me.Label8.Text = "EAN"
        '
        'EanTextBox
        '
        Me.EanTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "EAN", True))
        Me.EanTextBox.Location = New System.Drawing.Point(70, 47)
        Me.EanTextBox.MaxLength = 50
        Me.EanTextBox.Name = "EanTextBox"
        Me.EanTextBox.Size = New System.Drawing.Size(128, 20)
        Me.EanTextBox.TabIndex = 1005
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(178, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 13)
        Me.Label7.TabIndex = 1017
        Me.Label7.Text = "Kč"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Controls.Add(Me.chartPrice)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 140)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(391, 407)
        Me.GroupBox1.TabIndex = 1018
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Statistiky"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox6, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(379, 83)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.lblLastBuyDate)
        Me.GroupBox5.Controls.Add(Me.lblLastBuyPrice)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.lblTotalBuy)
        Me.GroupBox5.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(5)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(179, 73)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Nákup"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Poslední nákup:"
        '
        'lblLastBuyDate
        '
        Me.lblLastBuyDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLastBuyDate.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "LastBuyDate", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "d"))
        Me.lblLastBuyDate.Location = New System.Drawing.Point(90, 18)
        Me.lblLastBuyDate.Name = "lblLastBuyDate"
        Me.lblLastBuyDate.Size = New System.Drawing.Size(78, 13)
        Me.lblLastBuyDate.TabIndex = 1
        Me.lblLastBuyDate.Text = "lblLastBuyDate"
        Me.lblLastBuyDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLastBuyPrice
        '
        Me.lblLastBuyPrice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLastBuyPrice.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "LastBuyPrice", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "C2"))
        Me.lblLastBuyPrice.Location = New System.Drawing.Point(89, 34)
        Me.lblLastBuyPrice.Name = "lblLastBuyPrice"
        Me.lblLastBuyPrice.Size = New System.Drawing.Size(79, 13)
        Me.lblLastBuyPrice.TabIndex = 2
        Me.lblLastBuyPrice.Text = "lblLastBuyPrice"
        Me.lblLastBuyPrice.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 34)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Nákupní cena:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(102, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Celkem nakoupeno:"
        '
        'lblTotalBuy
        '
        Me.lblTotalBuy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalBuy.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "BuyQuantity", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "0 ks"))
        Me.lblTotalBuy.Location = New System.Drawing.Point(94, 50)
        Me.lblTotalBuy.Name = "lblTotalBuy"
        Me.lblTotalBuy.Size = New System.Drawing.Size(74, 13)
        Me.lblTotalBuy.TabIndex = 5
        Me.lblTotalBuy.Text = "lblBuyQuantity"
        Me.lblTotalBuy.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.lblLastSellDate)
        Me.GroupBox6.Controls.Add(Me.lblLastSellPrice)
        Me.GroupBox6.Controls.Add(Me.lblTotalSell)
        Me.GroupBox6.Location = New System.Drawing.Point(194, 5)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(5)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(180, 73)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Prodej"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(84, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Poslední prodej:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 34)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Prodejní cena:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(87, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Celkem prodáno:"
        '
        'lblLastSellDate
        '
        Me.lblLastSellDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLastSellDate.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "LastOrderDate", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "d"))
        Me.lblLastSellDate.Location = New System.Drawing.Point(92, 18)
        Me.lblLastSellDate.Name = "lblLastSellDate"
        Me.lblLastSellDate.Size = New System.Drawing.Size(77, 13)
        Me.lblLastSellDate.TabIndex = 3
        Me.lblLastSellDate.Text = "lblLastSellDate"
        Me.lblLastSellDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLastSellPrice
        '
        Me.lblLastSellPrice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLastSellPrice.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "LastOrderPrice", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "C2"))
        Me.lblLastSellPrice.Location = New System.Drawing.Point(91, 34)
        Me.lblLastSellPrice.Name = "lblLastSellPrice"
        Me.lblLastSellPrice.Size = New System.Drawing.Size(78, 13)
        Me.lblLastSellPrice.TabIndex = 4
        Me.lblLastSellPrice.Text = "lblLastSellPrice"
        Me.lblLastSellPrice.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalSell
        '
        Me.lblTotalSell.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalSell.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "SellQuantity", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "0 ks"))
        Me.lblTotalSell.Location = New System.Drawing.Point(96, 50)
        Me.lblTotalSell.Name = "lblTotalSell"
        Me.lblTotalSell.Size = New System.Drawing.Size(73, 13)
        Me.lblTotalSell.TabIndex = 5
        Me.lblTotalSell.Text = "lblSellQuantity"
        Me.lblTotalSell.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.QuantityErrorLabel)
        Me.GroupBox7.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox7.Location = New System.Drawing.Point(9, 105)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(369, 91)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Sklad"
        '
        'QuantityErrorLabel
        '
        Me.QuantityErrorLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QuantityErrorLabel.ForeColor = System.Drawing.Color.Red
        Me.QuantityErrorLabel.Location = New System.Drawing.Point(8, 71)
        Me.QuantityErrorLabel.Name = "QuantityErrorLabel"
        Me.QuantityErrorLabel.Size = New System.Drawing.Size(353, 13)
        Me.QuantityErrorLabel.TabIndex = 6
        Me.QuantityErrorLabel.Text = "Vydáno bylo více kusů zboží než přijato."
        Me.QuantityErrorLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(4, 19)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(357, 52)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.SellItemOngoingQuantityLabel)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.lblQuantityOrdered)
        Me.Panel2.Controls.Add(Me.lblQuantityToOrder)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(181, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(173, 46)
        Me.Panel2.TabIndex = 0
        '
        'SellItemOngoingQuantityLabel
        '
        Me.SellItemOngoingQuantityLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SellItemOngoingQuantityLabel.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "QuantitySellOngoing", True, System.Windows.Forms.DataSourceUpdateMode.Never, Nothing, "0.## ks"))
        Me.SellItemOngoingQuantityLabel.Location = New System.Drawing.Point(74, 31)
        Me.SellItemOngoingQuantityLabel.Name = "SellItemOngoingQuantityLabel"
        Me.SellItemOngoingQuantityLabel.Size = New System.Drawing.Size(94, 13)
        Me.SellItemOngoingQuantityLabel.TabIndex = 4
        Me.SellItemOngoingQuantityLabel.Text = "SellItemOngoingQuantityLabel"
        Me.SellItemOngoingQuantityLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(1, 31)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(74, 13)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Rezervováno:"
        '
        'lblQuantityOrdered
        '
        Me.lblQuantityOrdered.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQuantityOrdered.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "QuantityBuyOngoing", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "0.## ks"))
        Me.lblQuantityOrdered.Location = New System.Drawing.Point(74, 16)
        Me.lblQuantityOrdered.Name = "lblQuantityOrdered"
        Me.lblQuantityOrdered.Size = New System.Drawing.Size(94, 13)
        Me.lblQuantityOrdered.TabIndex = 0
        Me.lblQuantityOrdered.Text = "lblQuantityOrdered"
        Me.lblQuantityOrdered.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQuantityToOrder
        '
        Me.lblQuantityToOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQuantityToOrder.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "QuantityToOrder", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "0.## ks"))
        Me.lblQuantityToOrder.Location = New System.Drawing.Point(73, 0)
        Me.lblQuantityToOrder.Name = "lblQuantityToOrder"
        Me.lblQuantityToOrder.Size = New System.Drawing.Size(95, 13)
        Me.lblQuantityToOrder.TabIndex = 1
        Me.lblQuantityToOrder.Text = "lblQuantityToOrder"
        Me.lblQuantityToOrder.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(1, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(62, 13)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Objednáno:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(1, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(68, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "K objednání:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.QuantityAvailableLabel)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lblServisPercentage)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.lblQuantityOnStock)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(172, 46)
        Me.Panel1.TabIndex = 1
        '
        'QuantityAvailableLabel
        '
        Me.QuantityAvailableLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QuantityAvailableLabel.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "QuantityAvailable", True, System.Windows.Forms.DataSourceUpdateMode.Never, Nothing, "0.## ks"))
        Me.QuantityAvailableLabel.Location = New System.Drawing.Point(69, 16)
        Me.QuantityAvailableLabel.Name = "QuantityAvailableLabel"
        Me.QuantityAvailableLabel.Size = New System.Drawing.Size(98, 13)
        Me.QuantityAvailableLabel.TabIndex = 5
        Me.QuantityAvailableLabel.Text = "QuantityAvailableLabel"
        Me.QuantityAvailableLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Volné:"
        '
        'lblServisPercentage
        '
        Me.lblServisPercentage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblServisPercentage.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ServisPercentage", True, System.Windows.Forms.DataSourceUpdateMode.Never, Nothing, "0.00 %"))
        Me.lblServisPercentage.Location = New System.Drawing.Point(66, 31)
        Me.lblServisPercentage.Name = "lblServisPercentage"
        Me.lblServisPercentage.Size = New System.Drawing.Size(101, 13)
        Me.lblServisPercentage.TabIndex = 0
        Me.lblServisPercentage.Text = "lblServisPercentage"
        Me.lblServisPercentage.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(1, 31)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Poruchovost:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(1, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Skladem:"
        '
        'lblQuantityOnStock
        '
        Me.lblQuantityOnStock.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQuantityOnStock.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "QuantityStock", True, System.Windows.Forms.DataSourceUpdateMode.Never, Nothing, "0.## ks"))
        Me.lblQuantityOnStock.Location = New System.Drawing.Point(111, 0)
        Me.lblQuantityOnStock.Name = "lblQuantityOnStock"
        Me.lblQuantityOnStock.Size = New System.Drawing.Size(56, 13)
        Me.lblQuantityOnStock.TabIndex = 3
        Me.lblQuantityOnStock.Text = "lblQuantityOnStock"
        Me.lblQuantityOnStock.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chartPrice
        '
        Me.chartPrice.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartArea1.AxisX.IsStartedFromZero = False
        ChartArea1.AxisY.IsStartedFromZero = False
        ChartArea1.AxisY.Title = "Cena [Kč]"
        ChartArea1.Name = "ChartArea1"
        Me.chartPrice.ChartAreas.Add(ChartArea1)
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend1.Name = "Legend1"
        Me.chartPrice.Legends.Add(Legend1)
        Me.chartPrice.Location = New System.Drawing.Point(5, 202)
        Me.chartPrice.Name = "chartPrice"
        Series3.BorderWidth = 2
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series3.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series3.Legend = "Legend1"
        Series3.LegendText = "Nákupy"
        Series3.LegendToolTip = "Vývoj cen v nákupech"
        Series3.Name = "Buy"
        Series3.ToolTip = "#VALX - #VAL{C}"
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Date
        Series3.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
        Series4.BorderWidth = 2
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series4.Color = System.Drawing.Color.Green
        Series4.Legend = "Legend1"
        Series4.LegendText = "Prodeje"
        Series4.LegendToolTip = "Vývoj cen v prodejích"
        Series4.Name = "Sell"
        Series4.ToolTip = "#VALX - #VAL{C}"
        Series4.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Date
        Series4.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Int32
        Me.chartPrice.Series.Add(Series3)
        Me.chartPrice.Series.Add(Series4)
        Me.chartPrice.Size = New System.Drawing.Size(378, 197)
        Me.chartPrice.TabIndex = 2
        Me.chartPrice.Text = "Vývoj cen"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(201, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 1019
        Me.Label4.Text = "Poznámka"
        '
        'txtNote
        '
        Me.txtNote.AcceptsReturn = True
        Me.txtNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNote.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Note", True))
        Me.txtNote.Location = New System.Drawing.Point(204, 19)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(197, 115)
        Me.txtNote.TabIndex = 1009
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 1020
        Me.Label3.Text = "Cena"
        '
        'PriceTextBox
        '
        Me.PriceTextBox.Decimals = 2
        Me.PriceTextBox.Location = New System.Drawing.Point(70, 3)
        Me.PriceTextBox.Name = "PriceTextBox"
        Me.PriceTextBox.Size = New System.Drawing.Size(102, 20)
        Me.PriceTextBox.TabIndex = 1003
        Me.PriceTextBox.Text = "0,00"
        Me.PriceTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PriceTextBox.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'WeightLabel
        '
        Me.WeightLabel.AutoSize = True
        Me.WeightLabel.Location = New System.Drawing.Point(12, 117)
        Me.WeightLabel.Name = "WeightLabel"
        Me.WeightLabel.Size = New System.Drawing.Size(52, 13)
        Me.WeightLabel.TabIndex = 1021
        Me.WeightLabel.Text = "Hmotnost"
        '
        'WeightPanel
        '
        Me.WeightPanel.Location = New System.Drawing.Point(70, 113)
        Me.WeightPanel.MaximumSize = New System.Drawing.Size(256, 21)
        Me.WeightPanel.MinimumSize = New System.Drawing.Size(128, 21)
        Me.WeightPanel.Name = "WeightPanel"
        Me.WeightPanel.Size = New System.Drawing.Size(128, 21)
        Me.WeightPanel.TabIndex = 1008
        '
        'DetailPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.WeightPanel)
        Me.Controls.Add(Me.WeightLabel)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.PlaceTextBox)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.CodeTextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CodeLabel)
        Me.Controls.Add(Me.SkuTextBox)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.EanTextBox)
        Me.Controls.Add(Me.PriceTextBox)
        Me.Controls.Add(Me.Label7)
        Me.Name = "DetailPanel"
        Me.Size = New System.Drawing.Size(411, 557)
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.chartPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents BindingSource As System.Windows.Forms.BindingSource
    Private WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents SellItemOngoingQuantityLabel As System.Windows.Forms.Label
    Private WithEvents QuantityAvailableLabel As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents ToolTip As System.Windows.Forms.ToolTip
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents PlaceTextBox As System.Windows.Forms.TextBox
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Private WithEvents CodeLabel As System.Windows.Forms.Label
    Private WithEvents SkuTextBox As System.Windows.Forms.TextBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents EanTextBox As System.Windows.Forms.TextBox
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents PriceTextBox As Ralvaro.App.Desktop.Controls.DecimalTextBox
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents lblLastBuyDate As System.Windows.Forms.Label
    Private WithEvents lblLastBuyPrice As System.Windows.Forms.Label
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents lblTotalBuy As System.Windows.Forms.Label
    Private WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Private WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents lblLastSellDate As System.Windows.Forms.Label
    Private WithEvents lblLastSellPrice As System.Windows.Forms.Label
    Private WithEvents lblTotalSell As System.Windows.Forms.Label
    Private WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Private WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents lblQuantityOrdered As System.Windows.Forms.Label
    Private WithEvents lblQuantityToOrder As System.Windows.Forms.Label
    Private WithEvents Label23 As System.Windows.Forms.Label
    Private WithEvents Label21 As System.Windows.Forms.Label
    Private WithEvents lblServisPercentage As System.Windows.Forms.Label
    Private WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents lblQuantityOnStock As System.Windows.Forms.Label
    Private WithEvents chartPrice As System.Windows.Forms.DataVisualization.Charting.Chart
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents txtNote As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents QuantityErrorLabel As System.Windows.Forms.Label
    Private WithEvents WeightLabel As System.Windows.Forms.Label
    Private WithEvents WeightPanel As Ralvaro.App.Desktop.Controls.WeightPanel
End Class
End Namespace
