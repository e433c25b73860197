Namespace Forms.Integration
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IntegrationAukroItemForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IntegrationAukroItemForm))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.MainTabPage = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New FastColoredTextBoxNS.FastColoredTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.CategoryTabPage = New System.Windows.Forms.TabPage()
        Me.ChooseCategoryButton = New System.Windows.Forms.Button()
        Me.gbParameters = New System.Windows.Forms.GroupBox()
        Me.ParameterGrid = New Ralvaro.App.Desktop.Controls.ParameterView()
        Me.ShipmentTabPage = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.BankAccount2ChooseButton = New System.Windows.Forms.Button()
        Me.BankAccount1ChooseButton = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BankAccount2TextBox = New System.Windows.Forms.TextBox()
        Me.BankAccount1TextBox = New System.Windows.Forms.TextBox()
        Me.cmdShipmentTemplateEdit = New System.Windows.Forms.Button()
        Me.gbShipments = New System.Windows.Forms.GroupBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ckbDeliveryAbroad = New System.Windows.Forms.CheckBox()
        Me.cbDeliveryWhoPays = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.ShipmentBGV = New BasicGridView(Me.components)
        Me.ItemToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbShipmentAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbShipmentEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbShipmentRemove = New System.Windows.Forms.ToolStripButton()
        Me.cbShipmentTemplate = New System.Windows.Forms.ComboBox()
        Me.rbShipmentCustom = New System.Windows.Forms.RadioButton()
        Me.rbShipmentTemplate = New System.Windows.Forms.RadioButton()
        Me.ImageTabPage = New System.Windows.Forms.TabPage()
        Me.ToolStripContainer3 = New System.Windows.Forms.ToolStripContainer()
        Me.ImageListView = New System.Windows.Forms.ListView()
        Me.BasicGridView1 = New BasicGridView(Me.components)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbImageChoose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbImageUpload = New System.Windows.Forms.ToolStripButton()
        Me.tsbImageDownload = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbImageUp = New System.Windows.Forms.ToolStripButton()
        Me.tsbImageDown = New System.Windows.Forms.ToolStripButton()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.OtherTabPage = New System.Windows.Forms.TabPage()
        Me.AccountComboBox = New System.Windows.Forms.ComboBox()
        Me.rbFormBoth = New System.Windows.Forms.RadioButton()
        Me.rbFormBuyNow = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbFormAuction = New System.Windows.Forms.RadioButton()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.lblQuantity = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblPriceStart1 = New System.Windows.Forms.Label()
        Me.txtPriceStart = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.lblPriceBuyNow1 = New System.Windows.Forms.Label()
        Me.lblPriceBuyNow2 = New System.Windows.Forms.Label()
        Me.txtPriceBuyNow = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.lblPriceStart2 = New System.Windows.Forms.Label()
        Me.ckbPropagationBold = New System.Windows.Forms.CheckBox()
        Me.ListingGroupBox = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cbTimeLength = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpTime = New System.Windows.Forms.DateTimePicker()
        Me.rbTimeExact = New System.Windows.Forms.RadioButton()
        Me.rbTimeNow = New System.Windows.Forms.RadioButton()
        Me.ckbPropagationHighlight = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ckbPropagationPrior = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MainTabControl.SuspendLayout()
        Me.MainTabPage.SuspendLayout()
        CType(Me.DescriptionTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CategoryTabPage.SuspendLayout()
        Me.gbParameters.SuspendLayout()
        Me.ShipmentTabPage.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.gbShipments.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.ShipmentBGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemToolStrip.SuspendLayout()
        Me.ImageTabPage.SuspendLayout()
        Me.ToolStripContainer3.ContentPanel.SuspendLayout()
        Me.ToolStripContainer3.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer3.SuspendLayout()
        CType(Me.BasicGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.OtherTabPage.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ListingGroupBox.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList
        '
        Me.ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImageList.ImageSize = New System.Drawing.Size(96, 96)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.MainTabPage)
        Me.MainTabControl.Controls.Add(Me.CategoryTabPage)
        Me.MainTabControl.Controls.Add(Me.ShipmentTabPage)
        Me.MainTabControl.Controls.Add(Me.ImageTabPage)
        Me.MainTabControl.Controls.Add(Me.OtherTabPage)
        Me.MainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabControl.Location = New System.Drawing.Point(0, 25)
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(434, 506)
        Me.MainTabControl.TabIndex = 18
        '
        'MainTabPage
        '
        Me.MainTabPage.Controls.Add(Me.Label3)
        Me.MainTabPage.Controls.Add(Me.DescriptionTextBox)
        Me.MainTabPage.Controls.Add(Me.Label1)
        Me.MainTabPage.Controls.Add(Me.TitleTextBox)
        Me.MainTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MainTabPage.Name = "MainTabPage"
        Me.MainTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MainTabPage.Size = New System.Drawing.Size(426, 480)
        Me.MainTabPage.TabIndex = 0
        Me.MainTabPage.Text = "Název a popis"
        Me.MainTabPage.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Popis"
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescriptionTextBox.AutoCompleteBracketsList = New Char() {Global.Microsoft.VisualBasic.ChrW(40), Global.Microsoft.VisualBasic.ChrW(41), Global.Microsoft.VisualBasic.ChrW(123), Global.Microsoft.VisualBasic.ChrW(125), Global.Microsoft.VisualBasic.ChrW(91), Global.Microsoft.VisualBasic.ChrW(93), Global.Microsoft.VisualBasic.ChrW(34), Global.Microsoft.VisualBasic.ChrW(34), Global.Microsoft.VisualBasic.ChrW(39), Global.Microsoft.VisualBasic.ChrW(39)}
        Me.DescriptionTextBox.AutoIndentCharsPatterns = ""
        Me.DescriptionTextBox.AutoScrollMinSize = New System.Drawing.Size(179, 14)
        Me.DescriptionTextBox.BackBrush = Nothing
        Me.DescriptionTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DescriptionTextBox.CharHeight = 14
        Me.DescriptionTextBox.CharWidth = 8
        Me.DescriptionTextBox.CommentPrefix = Nothing
        Me.DescriptionTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DescriptionTextBox.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.DescriptionTextBox.IsReplaceMode = False
        Me.DescriptionTextBox.Language = FastColoredTextBoxNS.Language.HTML
        Me.DescriptionTextBox.LeftBracket = Global.Microsoft.VisualBasic.ChrW(60)
        Me.DescriptionTextBox.LeftBracket2 = Global.Microsoft.VisualBasic.ChrW(40)
        Me.DescriptionTextBox.Location = New System.Drawing.Point(6, 58)
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.Paddings = New System.Windows.Forms.Padding(0)
        Me.DescriptionTextBox.RightBracket = Global.Microsoft.VisualBasic.ChrW(62)
        Me.DescriptionTextBox.RightBracket2 = Global.Microsoft.VisualBasic.ChrW(41)
        Me.DescriptionTextBox.SelectionColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DescriptionTextBox.ServiceColors = CType(resources.GetObject("DescriptionTextBox.ServiceColors"), FastColoredTextBoxNS.ServiceColors)
        Me.DescriptionTextBox.Size = New System.Drawing.Size(414, 416)
        Me.DescriptionTextBox.TabIndex = 19
        Me.DescriptionTextBox.Text = "FastColoredTextBox1"
        Me.DescriptionTextBox.Zoom = 100
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Název"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleTextBox.Location = New System.Drawing.Point(6, 19)
        Me.TitleTextBox.MaxLength = 70
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(414, 20)
        Me.TitleTextBox.TabIndex = 17
        '
        'CategoryTabPage
        '
        Me.CategoryTabPage.Controls.Add(Me.ChooseCategoryButton)
        Me.CategoryTabPage.Controls.Add(Me.gbParameters)
        Me.CategoryTabPage.Location = New System.Drawing.Point(4, 22)
        Me.CategoryTabPage.Name = "CategoryTabPage"
        Me.CategoryTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.CategoryTabPage.Size = New System.Drawing.Size(426, 480)
        Me.CategoryTabPage.TabIndex = 2
        Me.CategoryTabPage.Text = "Kategorie a parametry"
        Me.CategoryTabPage.UseVisualStyleBackColor = True
        '
        'ChooseCategoryButton
        '
        Me.ChooseCategoryButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChooseCategoryButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChooseCategoryButton.Location = New System.Drawing.Point(8, 8)
        Me.ChooseCategoryButton.Name = "ChooseCategoryButton"
        Me.ChooseCategoryButton.Size = New System.Drawing.Size(410, 26)
        Me.ChooseCategoryButton.TabIndex = 0
        Me.ChooseCategoryButton.Text = "Kategorie"
        Me.ChooseCategoryButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.ChooseCategoryButton, "Vybrat kategorii" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí okno pro výběr k" & _
        "ategorie. Výběrem nové kategorie" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "se změní seznam parametr" & _
        "ů, které je možné k nabídce vyplnit.")
        Me.ChooseCategoryButton.UseVisualStyleBackColor = True
        '
        'gbParameters
        '
        Me.gbParameters.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbParameters.Controls.Add(Me.ParameterGrid)
        Me.gbParameters.Location = New System.Drawing.Point(7, 40)
        Me.gbParameters.Name = "gbParameters"
        Me.gbParameters.Size = New System.Drawing.Size(413, 434)
        Me.gbParameters.TabIndex = 25
        Me.gbParameters.TabStop = False
        Me.gbParameters.Text = "Parametry"
        '
        'ParameterGrid
        '
        Me.ParameterGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParameterGrid.Items = Nothing
        Me.ParameterGrid.Location = New System.Drawing.Point(7, 20)
        Me.ParameterGrid.Name = "ParameterGrid"
        Me.ParameterGrid.Size = New System.Drawing.Size(400, 408)
        Me.ParameterGrid.TabIndex = 0
        '
        'ShipmentTabPage
        '
        Me.ShipmentTabPage.Controls.Add(Me.GroupBox6)
        Me.ShipmentTabPage.Controls.Add(Me.cmdShipmentTemplateEdit)
        Me.ShipmentTabPage.Controls.Add(Me.gbShipments)
        Me.ShipmentTabPage.Controls.Add(Me.cbShipmentTemplate)
        Me.ShipmentTabPage.Controls.Add(Me.rbShipmentCustom)
        Me.ShipmentTabPage.Controls.Add(Me.rbShipmentTemplate)
        Me.ShipmentTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ShipmentTabPage.Name = "ShipmentTabPage"
        Me.ShipmentTabPage.Size = New System.Drawing.Size(426, 480)
        Me.ShipmentTabPage.TabIndex = 3
        Me.ShipmentTabPage.Text = "Doprava a platba"
        Me.ShipmentTabPage.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.BankAccount2ChooseButton)
        Me.GroupBox6.Controls.Add(Me.BankAccount1ChooseButton)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.BankAccount2TextBox)
        Me.GroupBox6.Controls.Add(Me.BankAccount1TextBox)
        Me.GroupBox6.Location = New System.Drawing.Point(13, 398)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(400, 74)
        Me.GroupBox6.TabIndex = 26
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Další"
        '
        'BankAccount2ChooseButton
        '
        Me.BankAccount2ChooseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BankAccount2ChooseButton.Location = New System.Drawing.Point(289, 41)
        Me.BankAccount2ChooseButton.Name = "BankAccount2ChooseButton"
        Me.BankAccount2ChooseButton.Size = New System.Drawing.Size(20, 20)
        Me.BankAccount2ChooseButton.TabIndex = 3
        Me.BankAccount2ChooseButton.Text = "..."
        Me.BankAccount2ChooseButton.UseVisualStyleBackColor = True
        '
        'BankAccount1ChooseButton
        '
        Me.BankAccount1ChooseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BankAccount1ChooseButton.Location = New System.Drawing.Point(289, 19)
        Me.BankAccount1ChooseButton.Name = "BankAccount1ChooseButton"
        Me.BankAccount1ChooseButton.Size = New System.Drawing.Size(20, 20)
        Me.BankAccount1ChooseButton.TabIndex = 1
        Me.BankAccount1ChooseButton.Text = "..."
        Me.BankAccount1ChooseButton.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Vedlejší bankovní účet"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Hlavní bankovní účet"
        '
        'BankAccount2TextBox
        '
        Me.BankAccount2TextBox.Location = New System.Drawing.Point(132, 41)
        Me.BankAccount2TextBox.MaxLength = 35
        Me.BankAccount2TextBox.Name = "BankAccount2TextBox"
        Me.BankAccount2TextBox.Size = New System.Drawing.Size(155, 20)
        Me.BankAccount2TextBox.TabIndex = 2
        '
        'BankAccount1TextBox
        '
        Me.BankAccount1TextBox.Location = New System.Drawing.Point(132, 19)
        Me.BankAccount1TextBox.MaxLength = 35
        Me.BankAccount1TextBox.Name = "BankAccount1TextBox"
        Me.BankAccount1TextBox.Size = New System.Drawing.Size(155, 20)
        Me.BankAccount1TextBox.TabIndex = 0
        '
        'cmdShipmentTemplateEdit
        '
        Me.cmdShipmentTemplateEdit.Location = New System.Drawing.Point(203, 34)
        Me.cmdShipmentTemplateEdit.Name = "cmdShipmentTemplateEdit"
        Me.cmdShipmentTemplateEdit.Size = New System.Drawing.Size(17, 22)
        Me.cmdShipmentTemplateEdit.TabIndex = 25
        Me.cmdShipmentTemplateEdit.Text = "...&ú"
        Me.cmdShipmentTemplateEdit.UseVisualStyleBackColor = True
        '
        'gbShipments
        '
        Me.gbShipments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbShipments.Controls.Add(Me.CheckBox2)
        Me.gbShipments.Controls.Add(Me.CheckBox1)
        Me.gbShipments.Controls.Add(Me.ckbDeliveryAbroad)
        Me.gbShipments.Controls.Add(Me.cbDeliveryWhoPays)
        Me.gbShipments.Controls.Add(Me.Label2)
        Me.gbShipments.Controls.Add(Me.ToolStripContainer1)
        Me.gbShipments.Location = New System.Drawing.Point(13, 90)
        Me.gbShipments.Margin = New System.Windows.Forms.Padding(8)
        Me.gbShipments.Name = "gbShipments"
        Me.gbShipments.Padding = New System.Windows.Forms.Padding(8)
        Me.gbShipments.Size = New System.Drawing.Size(400, 297)
        Me.gbShipments.TabIndex = 24
        Me.gbShipments.TabStop = False
        Me.gbShipments.Text = "Způsoby dopravy"
        '
        'CheckBox2
        '
        Me.CheckBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(190, 270)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(143, 17)
        Me.CheckBox2.TabIndex = 123
        Me.CheckBox2.Text = "Povolit platbu přes PayU"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(190, 250)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(129, 17)
        Me.CheckBox1.TabIndex = 122
        Me.CheckBox1.Text = "Povolit platbu předem"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ckbDeliveryAbroad
        '
        Me.ckbDeliveryAbroad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckbDeliveryAbroad.AutoSize = True
        Me.ckbDeliveryAbroad.Location = New System.Drawing.Point(11, 270)
        Me.ckbDeliveryAbroad.Name = "ckbDeliveryAbroad"
        Me.ckbDeliveryAbroad.Size = New System.Drawing.Size(157, 17)
        Me.ckbDeliveryAbroad.TabIndex = 119
        Me.ckbDeliveryAbroad.Text = "Povolit zaslání do zahraničí"
        Me.ckbDeliveryAbroad.UseVisualStyleBackColor = True
        '
        'cbDeliveryWhoPays
        '
        Me.cbDeliveryWhoPays.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbDeliveryWhoPays.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDeliveryWhoPays.FormattingEnabled = True
        Me.cbDeliveryWhoPays.Items.AddRange(New Object() {"Kupující", "Prodávající"})
        Me.cbDeliveryWhoPays.Location = New System.Drawing.Point(269, 228)
        Me.cbDeliveryWhoPays.Name = "cbDeliveryWhoPays"
        Me.cbDeliveryWhoPays.Size = New System.Drawing.Size(120, 21)
        Me.cbDeliveryWhoPays.TabIndex = 118
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(187, 231)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 117
        Me.Label2.Text = "Dopravu hradí"
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ShipmentBGV)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(384, 176)
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(8, 21)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(384, 201)
        Me.ToolStripContainer1.TabIndex = 20
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ItemToolStrip)
        '
        'ShipmentBGV
        '
        Me.ShipmentBGV.AllowUserToAddRows = False
        Me.ShipmentBGV.AllowUserToDeleteRows = False
        Me.ShipmentBGV.AllowUserToOrderColumns = True
        Me.ShipmentBGV.AllowUserToResizeRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ShipmentBGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.ShipmentBGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ShipmentBGV.DefaultCellStyle = DataGridViewCellStyle8
        Me.ShipmentBGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShipmentBGV.Location = New System.Drawing.Point(0, 0)
        Me.ShipmentBGV.Name = "ShipmentBGV"
        Me.ShipmentBGV.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ShipmentBGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.ShipmentBGV.RowHeadersWidth = 30
        Me.ShipmentBGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ShipmentBGV.RowTemplate.Height = 18
        Me.ShipmentBGV.RowTemplate.ReadOnly = True
        Me.ShipmentBGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ShipmentBGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ShipmentBGV.Size = New System.Drawing.Size(384, 176)
        Me.ShipmentBGV.TabIndex = 18
        Me.ShipmentBGV.UseSort = True
        Me.ShipmentBGV.ViewName = "shop_aukro_product_shipment"
        Me.ShipmentBGV.ViewProvider = Nothing
        '
        'ItemToolStrip
        '
        Me.ItemToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ItemToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbShipmentAdd, Me.tsbShipmentEdit, Me.tsbShipmentRemove})
        Me.ItemToolStrip.Location = New System.Drawing.Point(3, 0)
        Me.ItemToolStrip.Name = "ItemToolStrip"
        Me.ItemToolStrip.Size = New System.Drawing.Size(201, 25)
        Me.ItemToolStrip.TabIndex = 19
        '
        'tsbShipmentAdd
        '
        Me.tsbShipmentAdd.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.add_16x16
        Me.tsbShipmentAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShipmentAdd.Name = "tsbShipmentAdd"
        Me.tsbShipmentAdd.Size = New System.Drawing.Size(58, 22)
        Me.tsbShipmentAdd.Text = "&Přidat"
        '
        'tsbShipmentEdit
        '
        Me.tsbShipmentEdit.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.edit_16x16
        Me.tsbShipmentEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShipmentEdit.Name = "tsbShipmentEdit"
        Me.tsbShipmentEdit.Size = New System.Drawing.Size(66, 22)
        Me.tsbShipmentEdit.Text = "&Opravit"
        '
        'tsbShipmentRemove
        '
        Me.tsbShipmentRemove.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.remove_16x16
        Me.tsbShipmentRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShipmentRemove.Name = "tsbShipmentRemove"
        Me.tsbShipmentRemove.Size = New System.Drawing.Size(65, 22)
        Me.tsbShipmentRemove.Text = "&Smazat"
        '
        'cbShipmentTemplate
        '
        Me.cbShipmentTemplate.DisplayMember = "Title"
        Me.cbShipmentTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbShipmentTemplate.FormattingEnabled = True
        Me.cbShipmentTemplate.Location = New System.Drawing.Point(33, 35)
        Me.cbShipmentTemplate.Name = "cbShipmentTemplate"
        Me.cbShipmentTemplate.Size = New System.Drawing.Size(164, 21)
        Me.cbShipmentTemplate.TabIndex = 23
        Me.cbShipmentTemplate.ValueMember = "Id"
        '
        'rbShipmentCustom
        '
        Me.rbShipmentCustom.AutoSize = True
        Me.rbShipmentCustom.Location = New System.Drawing.Point(8, 62)
        Me.rbShipmentCustom.Name = "rbShipmentCustom"
        Me.rbShipmentCustom.Size = New System.Drawing.Size(192, 17)
        Me.rbShipmentCustom.TabIndex = 22
        Me.rbShipmentCustom.Text = "Definovat vlastní způsoby dopravy:"
        Me.rbShipmentCustom.UseVisualStyleBackColor = True
        '
        'rbShipmentTemplate
        '
        Me.rbShipmentTemplate.AutoSize = True
        Me.rbShipmentTemplate.Location = New System.Drawing.Point(8, 12)
        Me.rbShipmentTemplate.Name = "rbShipmentTemplate"
        Me.rbShipmentTemplate.Size = New System.Drawing.Size(183, 17)
        Me.rbShipmentTemplate.TabIndex = 21
        Me.rbShipmentTemplate.Text = "Použít šablonu způsobů dopravy:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rbShipmentTemplate.UseVisualStyleBackColor = True
        '
        'ImageTabPage
        '
        Me.ImageTabPage.Controls.Add(Me.ToolStripContainer3)
        Me.ImageTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ImageTabPage.Name = "ImageTabPage"
        Me.ImageTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ImageTabPage.Size = New System.Drawing.Size(426, 480)
        Me.ImageTabPage.TabIndex = 4
        Me.ImageTabPage.Text = "Obrázky"
        Me.ImageTabPage.UseVisualStyleBackColor = True
        '
        'ToolStripContainer3
        '
        Me.ToolStripContainer3.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer3.ContentPanel
        '
        Me.ToolStripContainer3.ContentPanel.Controls.Add(Me.ImageListView)
        Me.ToolStripContainer3.ContentPanel.Controls.Add(Me.BasicGridView1)
        Me.ToolStripContainer3.ContentPanel.Size = New System.Drawing.Size(420, 449)
        Me.ToolStripContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer3.LeftToolStripPanelVisible = False
        Me.ToolStripContainer3.Location = New System.Drawing.Point(3, 3)
        Me.ToolStripContainer3.Name = "ToolStripContainer3"
        Me.ToolStripContainer3.RightToolStripPanelVisible = False
        Me.ToolStripContainer3.Size = New System.Drawing.Size(420, 474)
        Me.ToolStripContainer3.TabIndex = 2
        Me.ToolStripContainer3.Text = "ToolStripContainer3"
        '
        'ToolStripContainer3.TopToolStripPanel
        '
        Me.ToolStripContainer3.TopToolStripPanel.Controls.Add(Me.ToolStrip2)
        '
        'ImageListView
        '
        Me.ImageListView.AllowDrop = True
        Me.ImageListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ImageListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageListView.HideSelection = False
        Me.ImageListView.LargeImageList = Me.ImageList
        Me.ImageListView.Location = New System.Drawing.Point(0, 0)
        Me.ImageListView.Name = "ImageListView"
        Me.ImageListView.Size = New System.Drawing.Size(420, 449)
        Me.ImageListView.TabIndex = 1
        Me.ImageListView.UseCompatibleStateImageBehavior = False
        '
        'BasicGridView1
        '
        Me.BasicGridView1.AllowUserToAddRows = False
        Me.BasicGridView1.AllowUserToDeleteRows = False
        Me.BasicGridView1.AllowUserToOrderColumns = True
        Me.BasicGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BasicGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.BasicGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BasicGridView1.DefaultCellStyle = DataGridViewCellStyle11
        Me.BasicGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BasicGridView1.Location = New System.Drawing.Point(0, 0)
        Me.BasicGridView1.Name = "BasicGridView1"
        Me.BasicGridView1.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BasicGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.BasicGridView1.RowHeadersWidth = 30
        Me.BasicGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.BasicGridView1.RowTemplate.Height = 18
        Me.BasicGridView1.RowTemplate.ReadOnly = True
        Me.BasicGridView1.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BasicGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.BasicGridView1.Size = New System.Drawing.Size(420, 449)
        Me.BasicGridView1.TabIndex = 0
        Me.BasicGridView1.UseSort = True
        Me.BasicGridView1.ViewName = "buy_item_collection"
        Me.BasicGridView1.ViewProvider = Nothing
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbImageChoose, Me.ToolStripSeparator1, Me.tsbImageUpload, Me.tsbImageDownload, Me.ToolStripSeparator2, Me.tsbImageUp, Me.tsbImageDown})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(316, 25)
        Me.ToolStrip2.TabIndex = 0
        '
        'tsbImageChoose
        '
        Me.tsbImageChoose.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.add_16x16
        Me.tsbImageChoose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImageChoose.Name = "tsbImageChoose"
        Me.tsbImageChoose.Size = New System.Drawing.Size(61, 22)
        Me.tsbImageChoose.Text = "Vyb&rat"
        Me.tsbImageChoose.ToolTipText = "Vybrat obrázek (Alt+V)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrází dialog pro výběr z ob" & _
    "rázků evidovaných na kartě zboží. "
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbImageUpload
        '
        Me.tsbImageUpload.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.upload_16
        Me.tsbImageUpload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImageUpload.Name = "tsbImageUpload"
        Me.tsbImageUpload.Size = New System.Drawing.Size(63, 22)
        Me.tsbImageUpload.Text = "&Nahrát"
        Me.tsbImageUpload.ToolTipText = "Nahrát nový obrázek (Alt+N)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí dialog pro nahrání ob" & _
    "rázku z počítače. Vybraný obrázek se vloží na kartu zboží a zároveň i do výběru " & _
    "pro Aukro.cz."
        '
        'tsbImageDownload
        '
        Me.tsbImageDownload.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.download_16
        Me.tsbImageDownload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImageDownload.Name = "tsbImageDownload"
        Me.tsbImageDownload.Size = New System.Drawing.Size(57, 22)
        Me.tsbImageDownload.Text = "&Uložit"
        Me.tsbImageDownload.ToolTipText = "Uložit obrázek (Alt+U)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí dialog pro uložení vyb" & _
    "raného obrázku do počítače."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbImageUp
        '
        Me.tsbImageUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbImageUp.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.up_16x16
        Me.tsbImageUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImageUp.Name = "tsbImageUp"
        Me.tsbImageUp.Size = New System.Drawing.Size(23, 22)
        Me.tsbImageUp.Text = "Na&horu"
        Me.tsbImageUp.ToolTipText = "Posunout obrázek dopředu (Alt+H)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Posune obrázek o jednu pozic" & _
    "i dopředu."
        '
        'tsbImageDown
        '
        Me.tsbImageDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbImageDown.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.down_16x16
        Me.tsbImageDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImageDown.Name = "tsbImageDown"
        Me.tsbImageDown.Size = New System.Drawing.Size(23, 22)
        Me.tsbImageDown.Text = "&Dolů"
        Me.tsbImageDown.ToolTipText = "Posunout obrázek dozadu (Alt+D)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Posune obrázek o jednu pozi" & _
    "ci dozadu." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.cmdCancel})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(434, 25)
        Me.tsMain.TabIndex = 1
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbOK
        '
        Me.tsbOK.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.ok_16
        Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Size = New System.Drawing.Size(43, 22)
        Me.tsbOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.cancel_16
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(57, 22)
        Me.cmdCancel.Text = "Zrušit"
        '
        'OtherTabPage
        '
        Me.OtherTabPage.Controls.Add(Me.GroupBox1)
        Me.OtherTabPage.Controls.Add(Me.GroupBox3)
        Me.OtherTabPage.Controls.Add(Me.ListingGroupBox)
        Me.OtherTabPage.Controls.Add(Me.GroupBox5)
        Me.OtherTabPage.Controls.Add(Me.GroupBox4)
        Me.OtherTabPage.Location = New System.Drawing.Point(4, 22)
        Me.OtherTabPage.Name = "OtherTabPage"
        Me.OtherTabPage.Size = New System.Drawing.Size(426, 480)
        Me.OtherTabPage.TabIndex = 5
        Me.OtherTabPage.Text = "Ostatní"
        Me.OtherTabPage.UseVisualStyleBackColor = True
        '
        'AccountComboBox
        '
        Me.AccountComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AccountComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AccountComboBox.FormattingEnabled = True
        Me.AccountComboBox.Location = New System.Drawing.Point(11, 24)
        Me.AccountComboBox.Name = "AccountComboBox"
        Me.AccountComboBox.Size = New System.Drawing.Size(388, 21)
        Me.AccountComboBox.TabIndex = 41
        '
        'rbFormBoth
        '
        Me.rbFormBoth.AutoSize = True
        Me.rbFormBoth.Location = New System.Drawing.Point(14, 61)
        Me.rbFormBoth.Name = "rbFormBoth"
        Me.rbFormBoth.Size = New System.Drawing.Size(107, 17)
        Me.rbFormBoth.TabIndex = 2
        Me.rbFormBoth.TabStop = True
        Me.rbFormBoth.Text = "Aukce + Kup teď"
        Me.rbFormBoth.UseVisualStyleBackColor = True
        '
        'rbFormBuyNow
        '
        Me.rbFormBuyNow.AutoSize = True
        Me.rbFormBuyNow.Location = New System.Drawing.Point(14, 40)
        Me.rbFormBuyNow.Name = "rbFormBuyNow"
        Me.rbFormBuyNow.Size = New System.Drawing.Size(64, 17)
        Me.rbFormBuyNow.TabIndex = 1
        Me.rbFormBuyNow.TabStop = True
        Me.rbFormBuyNow.Text = "Kup teď"
        Me.rbFormBuyNow.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbFormBoth)
        Me.GroupBox1.Controls.Add(Me.rbFormBuyNow)
        Me.GroupBox1.Controls.Add(Me.rbFormAuction)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 68)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox1.Size = New System.Drawing.Size(135, 87)
        Me.GroupBox1.TabIndex = 52
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Forma prodeje"
        '
        'rbFormAuction
        '
        Me.rbFormAuction.AutoSize = True
        Me.rbFormAuction.Location = New System.Drawing.Point(14, 19)
        Me.rbFormAuction.Name = "rbFormAuction"
        Me.rbFormAuction.Size = New System.Drawing.Size(56, 17)
        Me.rbFormAuction.TabIndex = 0
        Me.rbFormAuction.TabStop = True
        Me.rbFormAuction.Text = "Aukce"
        Me.rbFormAuction.UseVisualStyleBackColor = True
        '
        'txtQuantity
        '
        Me.txtQuantity.Location = New System.Drawing.Point(271, 18)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(56, 20)
        Me.txtQuantity.TabIndex = 32
        '
        'lblQuantity
        '
        Me.lblQuantity.AutoSize = True
        Me.lblQuantity.Location = New System.Drawing.Point(333, 21)
        Me.lblQuantity.Name = "lblQuantity"
        Me.lblQuantity.Size = New System.Drawing.Size(18, 13)
        Me.lblQuantity.TabIndex = 7
        Me.lblQuantity.Text = "ks"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.lblQuantity)
        Me.GroupBox3.Controls.Add(Me.txtQuantity)
        Me.GroupBox3.Controls.Add(Me.lblPriceStart1)
        Me.GroupBox3.Controls.Add(Me.txtPriceStart)
        Me.GroupBox3.Controls.Add(Me.lblPriceBuyNow1)
        Me.GroupBox3.Controls.Add(Me.lblPriceBuyNow2)
        Me.GroupBox3.Controls.Add(Me.txtPriceBuyNow)
        Me.GroupBox3.Controls.Add(Me.lblPriceStart2)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 161)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox3.Size = New System.Drawing.Size(410, 71)
        Me.GroupBox3.TabIndex = 54
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cena a množství"
        '
        'lblPriceStart1
        '
        Me.lblPriceStart1.AutoSize = True
        Me.lblPriceStart1.Location = New System.Drawing.Point(214, 21)
        Me.lblPriceStart1.Name = "lblPriceStart1"
        Me.lblPriceStart1.Size = New System.Drawing.Size(51, 13)
        Me.lblPriceStart1.TabIndex = 4
        Me.lblPriceStart1.Text = "Množství"
        '
        'txtPriceStart
        '
        Me.txtPriceStart.Decimals = 2
        Me.txtPriceStart.Location = New System.Drawing.Point(101, 18)
        Me.txtPriceStart.Name = "txtPriceStart"
        Me.txtPriceStart.Size = New System.Drawing.Size(57, 20)
        Me.txtPriceStart.TabIndex = 20
        Me.txtPriceStart.Text = "0,00"
        Me.txtPriceStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPriceStart.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblPriceBuyNow1
        '
        Me.lblPriceBuyNow1.AutoSize = True
        Me.lblPriceBuyNow1.Location = New System.Drawing.Point(21, 43)
        Me.lblPriceBuyNow1.Name = "lblPriceBuyNow1"
        Me.lblPriceBuyNow1.Size = New System.Drawing.Size(74, 13)
        Me.lblPriceBuyNow1.TabIndex = 5
        Me.lblPriceBuyNow1.Text = "Cena Kup teď"
        '
        'lblPriceBuyNow2
        '
        Me.lblPriceBuyNow2.AutoSize = True
        Me.lblPriceBuyNow2.Location = New System.Drawing.Point(161, 43)
        Me.lblPriceBuyNow2.Name = "lblPriceBuyNow2"
        Me.lblPriceBuyNow2.Size = New System.Drawing.Size(20, 13)
        Me.lblPriceBuyNow2.TabIndex = 9
        Me.lblPriceBuyNow2.Text = "Kč"
        '
        'txtPriceBuyNow
        '
        Me.txtPriceBuyNow.Decimals = 2
        Me.txtPriceBuyNow.Location = New System.Drawing.Point(101, 40)
        Me.txtPriceBuyNow.Name = "txtPriceBuyNow"
        Me.txtPriceBuyNow.Size = New System.Drawing.Size(57, 20)
        Me.txtPriceBuyNow.TabIndex = 21
        Me.txtPriceBuyNow.Text = "0,00"
        Me.txtPriceBuyNow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPriceBuyNow.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblPriceStart2
        '
        Me.lblPriceStart2.AutoSize = True
        Me.lblPriceStart2.Location = New System.Drawing.Point(161, 21)
        Me.lblPriceStart2.Name = "lblPriceStart2"
        Me.lblPriceStart2.Size = New System.Drawing.Size(20, 13)
        Me.lblPriceStart2.TabIndex = 8
        Me.lblPriceStart2.Text = "Kč"
        '
        'ckbPropagationBold
        '
        Me.ckbPropagationBold.AutoSize = True
        Me.ckbPropagationBold.Location = New System.Drawing.Point(17, 25)
        Me.ckbPropagationBold.Name = "ckbPropagationBold"
        Me.ckbPropagationBold.Size = New System.Drawing.Size(118, 17)
        Me.ckbPropagationBold.TabIndex = 40
        Me.ckbPropagationBold.Text = "Tučný titulek"
        Me.ckbPropagationBold.UseVisualStyleBackColor = True
        '
        'ListingGroupBox
        '
        Me.ListingGroupBox.Controls.Add(Me.AccountComboBox)
        Me.ListingGroupBox.Location = New System.Drawing.Point(8, 3)
        Me.ListingGroupBox.Name = "ListingGroupBox"
        Me.ListingGroupBox.Padding = New System.Windows.Forms.Padding(8)
        Me.ListingGroupBox.Size = New System.Drawing.Size(410, 59)
        Me.ListingGroupBox.TabIndex = 57
        Me.ListingGroupBox.TabStop = False
        Me.ListingGroupBox.Text = "Účet"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.cbTimeLength)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.dtpTime)
        Me.GroupBox5.Controls.Add(Me.rbTimeExact)
        Me.GroupBox5.Controls.Add(Me.rbTimeNow)
        Me.GroupBox5.Location = New System.Drawing.Point(149, 68)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox5.Size = New System.Drawing.Size(269, 87)
        Me.GroupBox5.TabIndex = 53
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Čas vystavení"
        '
        'cbTimeLength
        '
        Me.cbTimeLength.DisplayMember = "Title"
        Me.cbTimeLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTimeLength.FormattingEnabled = True
        Me.cbTimeLength.Location = New System.Drawing.Point(98, 60)
        Me.cbTimeLength.Name = "cbTimeLength"
        Me.cbTimeLength.Size = New System.Drawing.Size(154, 21)
        Me.cbTimeLength.TabIndex = 15
        Me.cbTimeLength.ValueMember = "Id"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Délka trvání"
        '
        'dtpTime
        '
        Me.dtpTime.CustomFormat = "dd.MMMMyyyy H:mm"
        Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTime.Location = New System.Drawing.Point(98, 39)
        Me.dtpTime.Name = "dtpTime"
        Me.dtpTime.Size = New System.Drawing.Size(154, 20)
        Me.dtpTime.TabIndex = 12
        '
        'rbTimeExact
        '
        Me.rbTimeExact.AutoSize = True
        Me.rbTimeExact.Location = New System.Drawing.Point(14, 40)
        Me.rbTimeExact.Name = "rbTimeExact"
        Me.rbTimeExact.Size = New System.Drawing.Size(80, 17)
        Me.rbTimeExact.TabIndex = 11
        Me.rbTimeExact.TabStop = True
        Me.rbTimeExact.Text = "V určitý čas"
        Me.rbTimeExact.UseVisualStyleBackColor = True
        '
        'rbTimeNow
        '
        Me.rbTimeNow.AutoSize = True
        Me.rbTimeNow.Location = New System.Drawing.Point(14, 19)
        Me.rbTimeNow.Name = "rbTimeNow"
        Me.rbTimeNow.Size = New System.Drawing.Size(48, 17)
        Me.rbTimeNow.TabIndex = 10
        Me.rbTimeNow.TabStop = True
        Me.rbTimeNow.Text = "Nyní"
        Me.rbTimeNow.UseVisualStyleBackColor = True
        '
        'ckbPropagationHighlight
        '
        Me.ckbPropagationHighlight.AutoSize = True
        Me.ckbPropagationHighlight.Location = New System.Drawing.Point(17, 43)
        Me.ckbPropagationHighlight.Name = "ckbPropagationHighlight"
        Me.ckbPropagationHighlight.Size = New System.Drawing.Size(117, 17)
        Me.ckbPropagationHighlight.TabIndex = 41
        Me.ckbPropagationHighlight.Text = "Zvýraznění"
        Me.ckbPropagationHighlight.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.ckbPropagationPrior)
        Me.GroupBox4.Controls.Add(Me.ckbPropagationHighlight)
        Me.GroupBox4.Controls.Add(Me.ckbPropagationBold)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 238)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox4.Size = New System.Drawing.Size(410, 92)
        Me.GroupBox4.TabIndex = 56
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Propagace"
        '
        'ckbPropagationPrior
        '
        Me.ckbPropagationPrior.AutoSize = True
        Me.ckbPropagationPrior.Location = New System.Drawing.Point(17, 61)
        Me.ckbPropagationPrior.Name = "ckbPropagationPrior"
        Me.ckbPropagationPrior.Size = New System.Drawing.Size(143, 17)
        Me.ckbPropagationPrior.TabIndex = 42
        Me.ckbPropagationPrior.Text = "Přednostní výpis"
        Me.ckbPropagationPrior.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 13)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Počáteční cena"
        '
        'IntegrationAukroItemForm
        '
        Me.ClientSize = New System.Drawing.Size(434, 531)
        Me.Controls.Add(Me.MainTabControl)
        Me.Controls.Add(Me.tsMain)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(450, 570)
        Me.Name = "IntegrationAukroItemForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Nabídka na Aukro.cz"
        Me.MainTabControl.ResumeLayout(False)
        Me.MainTabPage.ResumeLayout(False)
        Me.MainTabPage.PerformLayout()
        CType(Me.DescriptionTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CategoryTabPage.ResumeLayout(False)
        Me.gbParameters.ResumeLayout(False)
        Me.ShipmentTabPage.ResumeLayout(False)
        Me.ShipmentTabPage.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.gbShipments.ResumeLayout(False)
        Me.gbShipments.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        CType(Me.ShipmentBGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemToolStrip.ResumeLayout(False)
        Me.ItemToolStrip.PerformLayout()
        Me.ImageTabPage.ResumeLayout(False)
        Me.ToolStripContainer3.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer3.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer3.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer3.ResumeLayout(False)
        Me.ToolStripContainer3.PerformLayout()
        CType(Me.BasicGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.OtherTabPage.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ListingGroupBox.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DescriptionTextBox As FastColoredTextBoxNS.FastColoredTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents gbParameters As System.Windows.Forms.GroupBox
    Friend WithEvents ParameterGrid As Ralvaro.App.Desktop.Controls.ParameterView
    Friend WithEvents ShipmentBGV As BasicGridView
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ItemToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbShipmentAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbShipmentEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbShipmentRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents rbShipmentCustom As System.Windows.Forms.RadioButton
    Friend WithEvents rbShipmentTemplate As System.Windows.Forms.RadioButton
    Friend WithEvents cbShipmentTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents gbShipments As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripContainer3 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ImageListView As System.Windows.Forms.ListView
    Friend WithEvents BasicGridView1 As BasicGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbImageChoose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbImageUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbImageDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbImageUpload As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbImageDownload As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cbDeliveryWhoPays As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbDeliveryAbroad As System.Windows.Forms.CheckBox
    Friend WithEvents cmdShipmentTemplateEdit As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Private WithEvents ChooseCategoryButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents BankAccount2ChooseButton As System.Windows.Forms.Button
    Friend WithEvents BankAccount1ChooseButton As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BankAccount2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents BankAccount1TextBox As System.Windows.Forms.TextBox
    Private WithEvents MainTabPage As System.Windows.Forms.TabPage
    Private WithEvents MainTabControl As System.Windows.Forms.TabControl
    Private WithEvents CategoryTabPage As System.Windows.Forms.TabPage
    Private WithEvents ShipmentTabPage As System.Windows.Forms.TabPage
    Private WithEvents ImageTabPage As System.Windows.Forms.TabPage
    Private WithEvents OtherTabPage As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbFormBoth As System.Windows.Forms.RadioButton
    Friend WithEvents rbFormBuyNow As System.Windows.Forms.RadioButton
    Friend WithEvents rbFormAuction As System.Windows.Forms.RadioButton
    Private WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblQuantity As System.Windows.Forms.Label
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents lblPriceStart1 As System.Windows.Forms.Label
    Friend WithEvents txtPriceStart As Ralvaro.App.Desktop.Controls.DecimalTextBox
    Friend WithEvents lblPriceBuyNow1 As System.Windows.Forms.Label
    Friend WithEvents lblPriceBuyNow2 As System.Windows.Forms.Label
    Friend WithEvents txtPriceBuyNow As Ralvaro.App.Desktop.Controls.DecimalTextBox
    Friend WithEvents lblPriceStart2 As System.Windows.Forms.Label
    Private WithEvents ListingGroupBox As System.Windows.Forms.GroupBox
    Private WithEvents AccountComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cbTimeLength As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbTimeExact As System.Windows.Forms.RadioButton
    Friend WithEvents rbTimeNow As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ckbPropagationPrior As System.Windows.Forms.CheckBox
    Friend WithEvents ckbPropagationHighlight As System.Windows.Forms.CheckBox
    Friend WithEvents ckbPropagationBold As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
End Namespace
