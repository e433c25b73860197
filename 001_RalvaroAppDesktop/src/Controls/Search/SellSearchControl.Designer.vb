Namespace Controls.Search
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class SellSearchControl
    Inherits System.Windows.Forms.UserControl

    'Uvolňuje prostředky použité aplikací.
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

    'Vyžadováno návrhářem komponent
    Private components As System.ComponentModel.IContainer

    'POZNÁMKA: Následující procedura je vyžadována pro Návrháře komponent
    'Může být změněna v Návrháři komponent. 
    'Neupravovat v editoru kódu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CustomerTextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.IntegrationShopOrderIdTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.IdTextBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ItemTextBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DateOperatorComboBox = New System.Windows.Forms.ComboBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.PaymentComboBox = New Ralvaro.App.Desktop.Controls.ExtendedComboBox()
        Me.DeliveryComboBox = New Ralvaro.App.Desktop.Controls.ExtendedComboBox()
        Me.StatusComboBox = New Ralvaro.App.Desktop.Controls.ExtendedComboBox()
        Me.IntegrationAukroItemTextBox = New System.Windows.Forms.TextBox()
        Me.IntegrationAukroCustomerTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MailTextBox = New System.Windows.Forms.TextBox()
        Me.MailLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 395)
        Me.Label7.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(234, 13)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Číslo nabídky na Aukro.cz"
        '
        'CustomerTextBox
        '
        Me.CustomerTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CustomerTextBox.Location = New System.Drawing.Point(10, 236)
        Me.CustomerTextBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.CustomerTextBox.Name = "CustomerTextBox"
        Me.CustomerTextBox.Size = New System.Drawing.Size(230, 20)
        Me.CustomerTextBox.TabIndex = 24
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 223)
        Me.Label6.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(234, 13)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Zákazník"
        '
        'IntegrationShopOrderIdTextBox
        '
        Me.IntegrationShopOrderIdTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IntegrationShopOrderIdTextBox.Location = New System.Drawing.Point(10, 193)
        Me.IntegrationShopOrderIdTextBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.IntegrationShopOrderIdTextBox.Name = "IntegrationShopOrderIdTextBox"
        Me.IntegrationShopOrderIdTextBox.Size = New System.Drawing.Size(230, 20)
        Me.IntegrationShopOrderIdTextBox.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 180)
        Me.Label5.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(234, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "ID v internetovém obchodě"
        '
        'IdTextBox
        '
        Me.IdTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IdTextBox.Location = New System.Drawing.Point(10, 150)
        Me.IdTextBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.IdTextBox.Name = "IdTextBox"
        Me.IdTextBox.Size = New System.Drawing.Size(230, 20)
        Me.IdTextBox.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 137)
        Me.Label4.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(234, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "ID"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 93)
        Me.Label3.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(234, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Způsob platby"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 49)
        Me.Label2.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(234, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Způsob dopravy"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Stav"
        '
        'ItemTextBox
        '
        Me.ItemTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ItemTextBox.Location = New System.Drawing.Point(10, 322)
        Me.ItemTextBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.ItemTextBox.Name = "ItemTextBox"
        Me.ItemTextBox.Size = New System.Drawing.Size(230, 20)
        Me.ItemTextBox.TabIndex = 35
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 309)
        Me.Label8.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(234, 13)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "Položka objednávky"
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 438)
        Me.Label9.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(234, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Datum vytvoření"
        '
        'DateOperatorComboBox
        '
        Me.DateOperatorComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DateOperatorComboBox.FormattingEnabled = True
        Me.DateOperatorComboBox.Items.AddRange(New Object() {"<=", "=", ">="})
        Me.DateOperatorComboBox.Location = New System.Drawing.Point(10, 451)
        Me.DateOperatorComboBox.Margin = New System.Windows.Forms.Padding(10, 0, 3, 5)
        Me.DateOperatorComboBox.Name = "DateOperatorComboBox"
        Me.DateOperatorComboBox.Size = New System.Drawing.Size(45, 21)
        Me.DateOperatorComboBox.TabIndex = 50
        '
        'DatePicker
        '
        Me.DatePicker.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DatePicker.Checked = False
        Me.DatePicker.CustomFormat = " "
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DatePicker.Location = New System.Drawing.Point(61, 451)
        Me.DatePicker.Margin = New System.Windows.Forms.Padding(3, 0, 10, 5)
        Me.DatePicker.Name = "DatePicker"
        Me.DatePicker.ShowCheckBox = True
        Me.DatePicker.Size = New System.Drawing.Size(179, 20)
        Me.DatePicker.TabIndex = 51
        '
        'PaymentComboBox
        '
        Me.PaymentComboBox.AllowNothing = True
        Me.PaymentComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PaymentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentComboBox.FormattingEnabled = True
        Me.PaymentComboBox.Location = New System.Drawing.Point(10, 106)
        Me.PaymentComboBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.PaymentComboBox.Name = "PaymentComboBox"
        Me.PaymentComboBox.Size = New System.Drawing.Size(230, 21)
        Me.PaymentComboBox.TabIndex = 20
        '
        'DeliveryComboBox
        '
        Me.DeliveryComboBox.AllowNothing = True
        Me.DeliveryComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeliveryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DeliveryComboBox.FormattingEnabled = True
        Me.DeliveryComboBox.Location = New System.Drawing.Point(10, 62)
        Me.DeliveryComboBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.DeliveryComboBox.Name = "DeliveryComboBox"
        Me.DeliveryComboBox.Size = New System.Drawing.Size(230, 21)
        Me.DeliveryComboBox.TabIndex = 18
        '
        'StatusComboBox
        '
        Me.StatusComboBox.AllowNothing = True
        Me.StatusComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusComboBox.FormattingEnabled = True
        Me.StatusComboBox.Location = New System.Drawing.Point(10, 18)
        Me.StatusComboBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.StatusComboBox.Name = "StatusComboBox"
        Me.StatusComboBox.Size = New System.Drawing.Size(230, 21)
        Me.StatusComboBox.TabIndex = 17
        '
        'IntegrationAukroItemTextBox
        '
        Me.IntegrationAukroItemTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IntegrationAukroItemTextBox.Location = New System.Drawing.Point(10, 408)
        Me.IntegrationAukroItemTextBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.IntegrationAukroItemTextBox.Name = "IntegrationAukroItemTextBox"
        Me.IntegrationAukroItemTextBox.Size = New System.Drawing.Size(230, 20)
        Me.IntegrationAukroItemTextBox.TabIndex = 46
        '
        'IntegrationAukroCustomerTextBox
        '
        Me.IntegrationAukroCustomerTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IntegrationAukroCustomerTextBox.Location = New System.Drawing.Point(10, 365)
        Me.IntegrationAukroCustomerTextBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.IntegrationAukroCustomerTextBox.Name = "IntegrationAukroCustomerTextBox"
        Me.IntegrationAukroCustomerTextBox.Size = New System.Drawing.Size(230, 20)
        Me.IntegrationAukroCustomerTextBox.TabIndex = 45
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 352)
        Me.Label10.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(234, 13)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Uživatelské jméno na Aukro.cz"
        '
        'MailTextBox
        '
        Me.MailTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MailTextBox.Location = New System.Drawing.Point(10, 279)
        Me.MailTextBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.MailTextBox.Name = "MailTextBox"
        Me.MailTextBox.Size = New System.Drawing.Size(230, 20)
        Me.MailTextBox.TabIndex = 25
        '
        'MailLabel
        '
        Me.MailLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MailLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.MailLabel.Location = New System.Drawing.Point(8, 266)
        Me.MailLabel.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.MailLabel.Name = "MailLabel"
        Me.MailLabel.Size = New System.Drawing.Size(234, 13)
        Me.MailLabel.TabIndex = 39
        Me.MailLabel.Text = "E-mailová adresa"
        '
        'SellSearchControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.MailTextBox)
        Me.Controls.Add(Me.MailLabel)
        Me.Controls.Add(Me.IntegrationAukroCustomerTextBox)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.IntegrationAukroItemTextBox)
        Me.Controls.Add(Me.DatePicker)
        Me.Controls.Add(Me.DateOperatorComboBox)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ItemTextBox)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CustomerTextBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.IntegrationShopOrderIdTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.IdTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PaymentComboBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DeliveryComboBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StatusComboBox)
        Me.Name = "SellSearchControl"
        Me.Size = New System.Drawing.Size(250, 482)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Label7 As Label
    Friend WithEvents CustomerTextBox As TextBox
    Private WithEvents Label6 As Label
    Private WithEvents Label5 As Label
    Friend WithEvents IdTextBox As TextBox
    Private WithEvents Label4 As Label
    Private WithEvents Label3 As Label
    Private WithEvents PaymentComboBox As ExtendedComboBox
    Private WithEvents Label2 As Label
    Private WithEvents DeliveryComboBox As ExtendedComboBox
    Private WithEvents Label1 As Label
    Private WithEvents StatusComboBox As ExtendedComboBox
    Friend WithEvents ItemTextBox As TextBox
    Private WithEvents Label8 As Label
    Private WithEvents Label9 As Label
    Private WithEvents DateOperatorComboBox As ComboBox
    Private WithEvents DatePicker As DateTimePicker
    Private WithEvents IntegrationAukroItemTextBox As TextBox
    Private WithEvents IntegrationShopOrderIdTextBox As TextBox
    Private WithEvents IntegrationAukroCustomerTextBox As TextBox
    Private WithEvents Label10 As Label
    Friend WithEvents MailTextBox As TextBox
    Private WithEvents MailLabel As Label
End Class
End Namespace
