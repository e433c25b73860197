Namespace Forms.Shop.Aukro.Offer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IntegrationAukroOfferForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.tsbProduct = New System.Windows.Forms.ToolStripButton()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.AccountLabel = New System.Windows.Forms.Label()
        Me.AccountComboBox = New System.Windows.Forms.ComboBox()
        Me.FormLabel = New System.Windows.Forms.Label()
        Me.FormComboBox = New System.Windows.Forms.ComboBox()
        Me.LengthLabel = New System.Windows.Forms.Label()
        Me.LengthComboBox = New System.Windows.Forms.ComboBox()
        Me.CategoryLabel = New System.Windows.Forms.Label()
        Me.CategoryTextBox = New System.Windows.Forms.TextBox()
        Me.CategoryButton = New System.Windows.Forms.Button()
        Me.CategoryOverrideButton = New System.Windows.Forms.Button()
        Me.ParameterComponent = New Components.ParameterComponent()
        Me.PropertyGroupBox = New System.Windows.Forms.GroupBox()
        Me.PropertyPanel = New IntegrationAukroOfferPropertyComponent()
        Me.PropagationGroupBox = New System.Windows.Forms.GroupBox()
        Me.PropagationBoldCheckBox = New System.Windows.Forms.CheckBox()
        Me.PropagationHighlightCheckBox = New System.Windows.Forms.CheckBox()
        Me.PropagationPriorCheckBox = New System.Windows.Forms.CheckBox()
        Me.DeliveryGroupBox = New System.Windows.Forms.GroupBox()
        Me.ShipmentTemplateLabel = New System.Windows.Forms.Label()
        Me.ShipmentTemplateComboBox = New Controls.ExtendedComboBox()
        Me.DeliveryWhoPaysCheckBox = New System.Windows.Forms.CheckBox()
        Me.PaymentPreCheckBox = New System.Windows.Forms.CheckBox()
        Me.DeliveryAbroadCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShipmentDescriptionLabel = New System.Windows.Forms.Label()
        Me.ShipmentDescriptionTextBox = New System.Windows.Forms.TextBox()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        Me.PropertyGroupBox.SuspendLayout()
        Me.PropagationGroupBox.SuspendLayout()
        Me.DeliveryGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Platform.Database.IntegrationAukroOffer)
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.tsbProduct})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Size = New System.Drawing.Size(552, 25)
        Me.tsMain.Name = "tsMain"
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.Text = "OK"
        Me.tsbOK.Name = "tsbOK"
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = My.Resources.Resources.cancel_16
        Me.tsbCancel.Text = "Zrušit"
        Me.tsbCancel.Name = "tsbCancel"
        '
        'tsbProduct
        '
        Me.tsbProduct.Text = "Zboží"
        Me.tsbProduct.Name = "tsbProduct"
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(12, 38)
        Me.TitleLabel.Text = "Název"
        Me.TitleLabel.Name = "TitleLabel"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(130, 35)
        Me.TitleTextBox.ReadOnly = True
        Me.TitleTextBox.Size = New System.Drawing.Size(410, 20)
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.TabIndex = 0
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Location = New System.Drawing.Point(12, 64)
        Me.DescriptionLabel.Text = "Popis"
        Me.DescriptionLabel.Name = "DescriptionLabel"
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(130, 61)
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.ReadOnly = True
        Me.DescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionTextBox.Size = New System.Drawing.Size(410, 60)
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.TabIndex = 1
        '
        'AccountLabel
        '
        Me.AccountLabel.AutoSize = True
        Me.AccountLabel.Location = New System.Drawing.Point(12, 133)
        Me.AccountLabel.Text = "Účet"
        Me.AccountLabel.Name = "AccountLabel"
        '
        'AccountComboBox
        '
        Me.AccountComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AccountComboBox.Location = New System.Drawing.Point(130, 130)
        Me.AccountComboBox.Size = New System.Drawing.Size(180, 21)
        Me.AccountComboBox.Name = "AccountComboBox"
        Me.AccountComboBox.TabIndex = 2
        '
        'FormLabel
        '
        Me.FormLabel.AutoSize = True
        Me.FormLabel.Location = New System.Drawing.Point(12, 160)
        Me.FormLabel.Text = "Forma prodeje"
        Me.FormLabel.Name = "FormLabel"
        '
        'FormComboBox
        '
        Me.FormComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormComboBox.Items.AddRange(New Object() {"Aukce", "Kup teď", "Aukce + Kup teď"})
        Me.FormComboBox.Location = New System.Drawing.Point(130, 157)
        Me.FormComboBox.Size = New System.Drawing.Size(180, 21)
        Me.FormComboBox.Name = "FormComboBox"
        Me.FormComboBox.TabIndex = 3
        '
        'LengthLabel
        '
        Me.LengthLabel.AutoSize = True
        Me.LengthLabel.Location = New System.Drawing.Point(12, 187)
        Me.LengthLabel.Text = "Délka trvání"
        Me.LengthLabel.Name = "LengthLabel"
        '
        'LengthComboBox
        '
        Me.LengthComboBox.DisplayMember = "Value"
        Me.LengthComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LengthComboBox.Location = New System.Drawing.Point(130, 184)
        Me.LengthComboBox.Size = New System.Drawing.Size(180, 21)
        Me.LengthComboBox.Name = "LengthComboBox"
        Me.LengthComboBox.TabIndex = 4
        '
        'CategoryLabel
        '
        Me.CategoryLabel.AutoSize = True
        Me.CategoryLabel.Location = New System.Drawing.Point(12, 214)
        Me.CategoryLabel.Text = "Kategorie"
        Me.CategoryLabel.Name = "CategoryLabel"
        '
        'CategoryTextBox
        '
        Me.CategoryTextBox.Location = New System.Drawing.Point(130, 211)
        Me.CategoryTextBox.ReadOnly = True
        Me.CategoryTextBox.Size = New System.Drawing.Size(350, 20)
        Me.CategoryTextBox.Name = "CategoryTextBox"
        Me.CategoryTextBox.TabIndex = 5
        '
        'CategoryButton
        '
        Me.CategoryButton.Location = New System.Drawing.Point(484, 210)
        Me.CategoryButton.Size = New System.Drawing.Size(28, 22)
        Me.CategoryButton.Text = "..."
        Me.CategoryButton.Name = "CategoryButton"
        Me.CategoryButton.TabIndex = 6
        '
        'CategoryOverrideButton
        '
        Me.CategoryOverrideButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CategoryOverrideButton.Location = New System.Drawing.Point(514, 210)
        Me.CategoryOverrideButton.Size = New System.Drawing.Size(26, 22)
        Me.CategoryOverrideButton.Name = "CategoryOverrideButton"
        Me.CategoryOverrideButton.TabIndex = 7
        '
        'ParameterComponent
        '
        Me.ParameterComponent.Location = New System.Drawing.Point(12, 238)
        Me.ParameterComponent.Size = New System.Drawing.Size(528, 110)
        Me.ParameterComponent.Name = "ParameterComponent"
        Me.ParameterComponent.TabIndex = 8
        '
        'PropertyGroupBox
        '
        Me.PropertyGroupBox.Controls.Add(Me.PropertyPanel)
        Me.PropertyGroupBox.Location = New System.Drawing.Point(12, 354)
        Me.PropertyGroupBox.Size = New System.Drawing.Size(342, 152)
        Me.PropertyGroupBox.Text = "Cena a množství"
        Me.PropertyGroupBox.Name = "PropertyGroupBox"
        Me.PropertyGroupBox.TabIndex = 9
        '
        'PropertyPanel
        '
        Me.PropertyPanel.Location = New System.Drawing.Point(6, 16)
        Me.PropertyPanel.Size = New System.Drawing.Size(330, 132)
        Me.PropertyPanel.Name = "PropertyPanel"
        Me.PropertyPanel.TabIndex = 10
        '
        'PropagationGroupBox
        '
        Me.PropagationGroupBox.Controls.Add(Me.PropagationBoldCheckBox)
        Me.PropagationGroupBox.Controls.Add(Me.PropagationHighlightCheckBox)
        Me.PropagationGroupBox.Controls.Add(Me.PropagationPriorCheckBox)
        Me.PropagationGroupBox.Location = New System.Drawing.Point(360, 354)
        Me.PropagationGroupBox.Size = New System.Drawing.Size(180, 100)
        Me.PropagationGroupBox.Text = "Propagace"
        Me.PropagationGroupBox.Name = "PropagationGroupBox"
        Me.PropagationGroupBox.TabIndex = 11
        '
        'PropagationBoldCheckBox
        '
        Me.PropagationBoldCheckBox.AutoSize = True
        Me.PropagationBoldCheckBox.Location = New System.Drawing.Point(8, 20)
        Me.PropagationBoldCheckBox.Text = "Tučný titulek"
        Me.PropagationBoldCheckBox.Name = "PropagationBoldCheckBox"
        Me.PropagationBoldCheckBox.TabIndex = 12
        '
        'PropagationHighlightCheckBox
        '
        Me.PropagationHighlightCheckBox.AutoSize = True
        Me.PropagationHighlightCheckBox.Location = New System.Drawing.Point(8, 45)
        Me.PropagationHighlightCheckBox.Text = "Zvýraznění"
        Me.PropagationHighlightCheckBox.Name = "PropagationHighlightCheckBox"
        Me.PropagationHighlightCheckBox.TabIndex = 13
        '
        'PropagationPriorCheckBox
        '
        Me.PropagationPriorCheckBox.AutoSize = True
        Me.PropagationPriorCheckBox.Location = New System.Drawing.Point(8, 70)
        Me.PropagationPriorCheckBox.Text = "Přednostní výpis"
        Me.PropagationPriorCheckBox.Name = "PropagationPriorCheckBox"
        Me.PropagationPriorCheckBox.TabIndex = 14
        '
        'DeliveryGroupBox
        '
        Me.DeliveryGroupBox.Controls.Add(Me.ShipmentTemplateLabel)
        Me.DeliveryGroupBox.Controls.Add(Me.ShipmentTemplateComboBox)
        Me.DeliveryGroupBox.Controls.Add(Me.DeliveryWhoPaysCheckBox)
        Me.DeliveryGroupBox.Controls.Add(Me.PaymentPreCheckBox)
        Me.DeliveryGroupBox.Controls.Add(Me.DeliveryAbroadCheckBox)
        Me.DeliveryGroupBox.Controls.Add(Me.ShipmentDescriptionLabel)
        Me.DeliveryGroupBox.Controls.Add(Me.ShipmentDescriptionTextBox)
        Me.DeliveryGroupBox.Location = New System.Drawing.Point(12, 512)
        Me.DeliveryGroupBox.Size = New System.Drawing.Size(528, 106)
        Me.DeliveryGroupBox.Text = "Doprava a platba"
        Me.DeliveryGroupBox.Name = "DeliveryGroupBox"
        Me.DeliveryGroupBox.TabIndex = 15
        '
        'ShipmentTemplateLabel
        '
        Me.ShipmentTemplateLabel.AutoSize = True
        Me.ShipmentTemplateLabel.Location = New System.Drawing.Point(6, 23)
        Me.ShipmentTemplateLabel.Text = "Šablona dopravy"
        Me.ShipmentTemplateLabel.Name = "ShipmentTemplateLabel"
        '
        'ShipmentTemplateComboBox
        '
        Me.ShipmentTemplateComboBox.AllowNothing = True
        Me.ShipmentTemplateComboBox.DisplayMember = "Title"
        Me.ShipmentTemplateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ShipmentTemplateComboBox.Location = New System.Drawing.Point(118, 20)
        Me.ShipmentTemplateComboBox.Size = New System.Drawing.Size(200, 21)
        Me.ShipmentTemplateComboBox.Name = "ShipmentTemplateComboBox"
        Me.ShipmentTemplateComboBox.TabIndex = 16
        '
        'DeliveryWhoPaysCheckBox
        '
        Me.DeliveryWhoPaysCheckBox.AutoSize = True
        Me.DeliveryWhoPaysCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource, "DeliveryWhoPays", True))
        Me.DeliveryWhoPaysCheckBox.Location = New System.Drawing.Point(330, 22)
        Me.DeliveryWhoPaysCheckBox.Text = "Dopravu hradí kupující"
        Me.DeliveryWhoPaysCheckBox.Name = "DeliveryWhoPaysCheckBox"
        Me.DeliveryWhoPaysCheckBox.TabIndex = 17
        '
        'PaymentPreCheckBox
        '
        Me.PaymentPreCheckBox.AutoSize = True
        Me.PaymentPreCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource, "PaymentPre", True))
        Me.PaymentPreCheckBox.Location = New System.Drawing.Point(9, 50)
        Me.PaymentPreCheckBox.Text = "Platba předem"
        Me.PaymentPreCheckBox.Name = "PaymentPreCheckBox"
        Me.PaymentPreCheckBox.TabIndex = 18
        '
        'DeliveryAbroadCheckBox
        '
        Me.DeliveryAbroadCheckBox.AutoSize = True
        Me.DeliveryAbroadCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource, "DeliveryAbroad", True))
        Me.DeliveryAbroadCheckBox.Location = New System.Drawing.Point(118, 50)
        Me.DeliveryAbroadCheckBox.Text = "Zaslání do zahraničí"
        Me.DeliveryAbroadCheckBox.Name = "DeliveryAbroadCheckBox"
        Me.DeliveryAbroadCheckBox.TabIndex = 19
        '
        'ShipmentDescriptionLabel
        '
        Me.ShipmentDescriptionLabel.AutoSize = True
        Me.ShipmentDescriptionLabel.Location = New System.Drawing.Point(6, 79)
        Me.ShipmentDescriptionLabel.Text = "Poznámka"
        Me.ShipmentDescriptionLabel.Name = "ShipmentDescriptionLabel"
        '
        'ShipmentDescriptionTextBox
        '
        Me.ShipmentDescriptionTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ShipmentDescription", True))
        Me.ShipmentDescriptionTextBox.Location = New System.Drawing.Point(118, 76)
        Me.ShipmentDescriptionTextBox.Size = New System.Drawing.Size(400, 20)
        Me.ShipmentDescriptionTextBox.Name = "ShipmentDescriptionTextBox"
        Me.ShipmentDescriptionTextBox.TabIndex = 20
        '
        'IntegrationAukroOfferForm
        '
        Me.ClientSize = New System.Drawing.Size(552, 630)
        Me.Controls.Add(Me.DeliveryGroupBox)
        Me.Controls.Add(Me.PropagationGroupBox)
        Me.Controls.Add(Me.PropertyGroupBox)
        Me.Controls.Add(Me.ParameterComponent)
        Me.Controls.Add(Me.CategoryOverrideButton)
        Me.Controls.Add(Me.CategoryButton)
        Me.Controls.Add(Me.CategoryTextBox)
        Me.Controls.Add(Me.CategoryLabel)
        Me.Controls.Add(Me.LengthComboBox)
        Me.Controls.Add(Me.LengthLabel)
        Me.Controls.Add(Me.FormComboBox)
        Me.Controls.Add(Me.FormLabel)
        Me.Controls.Add(Me.AccountComboBox)
        Me.Controls.Add(Me.AccountLabel)
        Me.Controls.Add(Me.DescriptionTextBox)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.tsMain)
        Me.DataSource = GetType(Ralvaro.Platform.Database.IntegrationAukroOffer)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(568, 668)
        Me.Name = "IntegrationAukroOfferForm"
        Me.Text = "Nabídka na Aukro.cz"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.PropertyGroupBox.ResumeLayout(False)
        Me.PropertyGroupBox.PerformLayout()
        Me.PropagationGroupBox.ResumeLayout(False)
        Me.PropagationGroupBox.PerformLayout()
        Me.DeliveryGroupBox.ResumeLayout(False)
        Me.DeliveryGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents tsMain As System.Windows.Forms.ToolStrip
    Private WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbProduct As System.Windows.Forms.ToolStripButton
    Private WithEvents TitleLabel As System.Windows.Forms.Label
    Private WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Private WithEvents DescriptionLabel As System.Windows.Forms.Label
    Private WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Private WithEvents AccountLabel As System.Windows.Forms.Label
    Private WithEvents AccountComboBox As System.Windows.Forms.ComboBox
    Private WithEvents FormLabel As System.Windows.Forms.Label
    Private WithEvents FormComboBox As System.Windows.Forms.ComboBox
    Private WithEvents LengthLabel As System.Windows.Forms.Label
    Private WithEvents LengthComboBox As System.Windows.Forms.ComboBox
    Private WithEvents CategoryLabel As System.Windows.Forms.Label
    Private WithEvents CategoryTextBox As System.Windows.Forms.TextBox
    Private WithEvents CategoryButton As System.Windows.Forms.Button
    Private WithEvents CategoryOverrideButton As System.Windows.Forms.Button
    Private WithEvents ParameterComponent As Components.ParameterComponent
    Private WithEvents PropertyGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PropertyPanel As IntegrationAukroOfferPropertyComponent
    Private WithEvents PropagationGroupBox As System.Windows.Forms.GroupBox
    Private WithEvents PropagationBoldCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents PropagationHighlightCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents PropagationPriorCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents DeliveryGroupBox As System.Windows.Forms.GroupBox
    Private WithEvents ShipmentTemplateLabel As System.Windows.Forms.Label
    Private WithEvents ShipmentTemplateComboBox As Controls.ExtendedComboBox
    Private WithEvents DeliveryWhoPaysCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents PaymentPreCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents DeliveryAbroadCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents ShipmentDescriptionLabel As System.Windows.Forms.Label
    Private WithEvents ShipmentDescriptionTextBox As System.Windows.Forms.TextBox
End Class
End Namespace
