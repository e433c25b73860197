Namespace Forms.Setting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ExternalPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.OrderPaymentComboBox = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.OrderDeliveryComboBox = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.OrderStatusComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.OrderPaymentComboBox)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.OrderDeliveryComboBox)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.OrderStatusComboBox)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(10)
        Me.GroupBox5.Size = New System.Drawing.Size(384, 112)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Nastavení importu objednávek"
        '
        'OrderPaymentComboBox
        '
        Me.OrderPaymentComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OrderPaymentComboBox.DisplayMember = "Value"
        Me.OrderPaymentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OrderPaymentComboBox.FormattingEnabled = True
        Me.OrderPaymentComboBox.Location = New System.Drawing.Point(235, 74)
        Me.OrderPaymentComboBox.Name = "OrderPaymentComboBox"
        Me.OrderPaymentComboBox.Size = New System.Drawing.Size(136, 21)
        Me.OrderPaymentComboBox.TabIndex = 3
        Me.OrderPaymentComboBox.ValueMember = "Id"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Výchozí způsob platby:"
        '
        'OrderDeliveryComboBox
        '
        Me.OrderDeliveryComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OrderDeliveryComboBox.DisplayMember = "Value"
        Me.OrderDeliveryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OrderDeliveryComboBox.FormattingEnabled = True
        Me.OrderDeliveryComboBox.Location = New System.Drawing.Point(235, 50)
        Me.OrderDeliveryComboBox.Name = "OrderDeliveryComboBox"
        Me.OrderDeliveryComboBox.Size = New System.Drawing.Size(136, 21)
        Me.OrderDeliveryComboBox.TabIndex = 2
        Me.OrderDeliveryComboBox.ValueMember = "Id"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(13, 53)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(127, 13)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = "Výchozí způsob dopravy:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Výchozí stav objednávky:"
        '
        'OrderStatusComboBox
        '
        Me.OrderStatusComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OrderStatusComboBox.DisplayMember = "Value"
        Me.OrderStatusComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OrderStatusComboBox.FormattingEnabled = True
        Me.OrderStatusComboBox.Location = New System.Drawing.Point(235, 26)
        Me.OrderStatusComboBox.Name = "OrderStatusComboBox"
        Me.OrderStatusComboBox.Size = New System.Drawing.Size(136, 21)
        Me.OrderStatusComboBox.TabIndex = 1
        Me.OrderStatusComboBox.ValueMember = "Id"
        '
        'ShopOpenCartPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(400, 150)
        Me.Controls.Add(Me.GroupBox5)
        Me.Name = "ShopOpenCartPanel"
        Me.Size = New System.Drawing.Size(400, 150)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents OrderPaymentComboBox As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents OrderDeliveryComboBox As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents OrderStatusComboBox As ComboBox
End Class
End Namespace
