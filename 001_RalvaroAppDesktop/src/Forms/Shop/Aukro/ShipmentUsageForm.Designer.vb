Namespace Forms.Shop.Aukro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShipmentUsageForm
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPriceNext = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPriceFirst = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtItemsInPackage = New System.Windows.Forms.MaskedTextBox()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Global.Ralvaro.Platform.Database.IntegrationAukroShipmentUsage)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(255, 25)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Cena další položky"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(62, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "V zásilce"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "Cena první položky"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(223, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 75
        Me.Label4.Text = "ks"
        '
        'txtPriceNext
        '
        Me.txtPriceNext.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "PriceNext", True))
        Me.txtPriceNext.Location = New System.Drawing.Point(117, 54)
        Me.txtPriceNext.Name = "txtPriceNext"
        Me.txtPriceNext.Size = New System.Drawing.Size(100, 20)
        Me.txtPriceNext.TabIndex = 1
        Me.txtPriceNext.Text = "0,00"
        Me.txtPriceNext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPriceNext.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(223, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 13)
        Me.Label5.TabIndex = 77
        Me.Label5.Text = "Kč"
        '
        'txtPriceFirst
        '
        Me.txtPriceFirst.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.BindingSource, "PriceFirst", True))
        Me.txtPriceFirst.Location = New System.Drawing.Point(117, 28)
        Me.txtPriceFirst.Name = "txtPriceFirst"
        Me.txtPriceFirst.Size = New System.Drawing.Size(100, 20)
        Me.txtPriceFirst.TabIndex = 0
        Me.txtPriceFirst.Text = "0,00"
        Me.txtPriceFirst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPriceFirst.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(223, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 13)
        Me.Label6.TabIndex = 79
        Me.Label6.Text = "Kč"
        '
        'txtItemsInPackage
        '
        Me.txtItemsInPackage.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "ItemsInPackage", True))
        Me.txtItemsInPackage.Location = New System.Drawing.Point(117, 80)
        Me.txtItemsInPackage.Name = "txtItemsInPackage"
        Me.txtItemsInPackage.Size = New System.Drawing.Size(100, 20)
        Me.txtItemsInPackage.TabIndex = 3
        '
        'frmShopAukroShipmentUsage
        '
        Me.ClientSize = New System.Drawing.Size(255, 114)
        Me.Controls.Add(Me.txtItemsInPackage)
        Me.Controls.Add(Me.txtPriceFirst)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtPriceNext)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DataSource = GetType(Global.Ralvaro.Platform.Database.IntegrationAukroShipmentUsage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmShopAukroShipmentUsage"
        Me.Text = "Způsob dopravy pro Aukro.cz"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPriceNext As Ralvaro.App.Desktop.Controls.DecimalTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPriceFirst As Ralvaro.App.Desktop.Controls.DecimalTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtItemsInPackage As System.Windows.Forms.MaskedTextBox
End Class
End Namespace
