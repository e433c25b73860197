Namespace Forms.Sell
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemForm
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
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SellButton = New System.Windows.Forms.ToolStripButton()
        Me.ProductButton = New System.Windows.Forms.ToolStripButton()
        Me.ShopAukroButton = New System.Windows.Forms.ToolStripButton()
        Me.ParameterButton = New System.Windows.Forms.ToolStripButton()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.QuantityTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PriceControl = New Ralvaro.App.Desktop.Controls.PriceControl()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel, Me.ToolStripSeparator1, Me.SellButton, Me.ProductButton, Me.ShopAukroButton, Me.ParameterButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(354, 25)
        Me.ToolStrip1.TabIndex = 67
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
        'SellButton
        '
        Me.SellButton.Image = My.Resources.Resources.order_16
        Me.SellButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SellButton.Name = "SellButton"
        Me.SellButton.Size = New System.Drawing.Size(90, 22)
        Me.SellButton.Text = "&Objednávka"
        '
        'ProductButton
        '
        Me.ProductButton.Image = My.Resources.Resources.package_16
        Me.ProductButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ProductButton.Name = "ProductButton"
        Me.ProductButton.Size = New System.Drawing.Size(56, 22)
        Me.ProductButton.Text = "Z&boží"
        '
        'ShopAukroButton
        '
        Me.ShopAukroButton.Image = My.Resources.Resources.aukro_16
        Me.ShopAukroButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ShopAukroButton.Name = "ShopAukroButton"
        Me.ShopAukroButton.Size = New System.Drawing.Size(73, 22)
        Me.ShopAukroButton.Text = "&Aukro.cz"
        Me.ShopAukroButton.ToolTipText = "Zobrazit detaily prodeje na Aukro.cz"
        '
        'ParameterButton
        '
        Me.ParameterButton.Image = My.Resources.Resources.property_16
        Me.ParameterButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ParameterButton.Name = "ParameterButton"
        Me.ParameterButton.Size = New System.Drawing.Size(81, 20)
        Me.ParameterButton.Text = "&Parametry"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleTextBox.Location = New System.Drawing.Point(56, 28)
        Me.TitleTextBox.MaxLength = 255
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(286, 20)
        Me.TitleTextBox.TabIndex = 0
        '
        'QuantityTextBox
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(56, 54)
        Me.QuantityTextBox.Name = "QuantityTextBox"
        Me.QuantityTextBox.Size = New System.Drawing.Size(93, 20)
        Me.QuantityTextBox.TabIndex = 2
        Me.QuantityTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Počet"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Cena"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "Název"
        '
        'DatePicker
        '
        Me.DatePicker.Location = New System.Drawing.Point(56, 106)
        Me.DatePicker.Name = "DatePicker"
        Me.DatePicker.Size = New System.Drawing.Size(286, 20)
        Me.DatePicker.TabIndex = 7
        Me.DatePicker.Value = New Date(2015, 7, 20, 0, 0, 0, 0)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "Datum"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(155, 54)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(35, 20)
        Me.Button1.TabIndex = 1013
        Me.Button1.Text = "KS"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PriceControl
        '
        Me.PriceControl.Location = New System.Drawing.Point(56, 79)
        Me.PriceControl.MaximumSize = New System.Drawing.Size(286, 21)
        Me.PriceControl.MinimumSize = New System.Drawing.Size(286, 21)
        Me.PriceControl.Name = "PriceControl"
        Me.PriceControl.Size = New System.Drawing.Size(286, 21)
        Me.PriceControl.TabIndex = 3
        '
        'ItemForm
        '
        Me.ClientSize = New System.Drawing.Size(354, 135)
        Me.Controls.Add(Me.PriceControl)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DatePicker)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.QuantityTextBox)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ItemForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Položka objednávky"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProductButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ShopAukroButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ParameterButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SellButton As System.Windows.Forms.ToolStripButton
    Private WithEvents Button1 As System.Windows.Forms.Button
    Private WithEvents PriceControl As Ralvaro.App.Desktop.Controls.PriceControl
    Private WithEvents QuantityTextBox As System.Windows.Forms.MaskedTextBox
End Class
End Namespace
