Namespace Forms.Setting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ShopAukroPanel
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AccountListControl = New Ralvaro.App.Desktop.Forms.Setting.Shop.Aukro.AccountListControl()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TemplateListControl = New Ralvaro.App.Desktop.Forms.Setting.Shop.Aukro.TemplateListControl()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ShipmentTemplateListControl = New Ralvaro.App.Desktop.Forms.Setting.Shop.Aukro.ShipmentTemplateListControl()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbOrderStateNewItem = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AccountListControl)
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Size = New System.Drawing.Size(384, 120)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Účty"
        Me.GroupBox1.Name = "GroupBox1"
        '
        'AccountListControl
        '
        Me.AccountListControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AccountListControl.Location = New System.Drawing.Point(6, 19)
        Me.AccountListControl.Size = New System.Drawing.Size(372, 95)
        Me.AccountListControl.TabIndex = 0
        Me.AccountListControl.Name = "AccountListControl"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TemplateListControl)
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox2.Size = New System.Drawing.Size(384, 120)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Šablony nabídek"
        Me.GroupBox2.Name = "GroupBox2"
        '
        'TemplateListControl
        '
        Me.TemplateListControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TemplateListControl.Location = New System.Drawing.Point(6, 19)
        Me.TemplateListControl.Size = New System.Drawing.Size(372, 95)
        Me.TemplateListControl.TabIndex = 0
        Me.TemplateListControl.Name = "TemplateListControl"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ShipmentTemplateListControl)
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 264)
        Me.GroupBox3.Size = New System.Drawing.Size(384, 147)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Šablony dopravy"
        Me.GroupBox3.Name = "GroupBox3"
        '
        'ShipmentTemplateListControl
        '
        Me.ShipmentTemplateListControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShipmentTemplateListControl.Location = New System.Drawing.Point(6, 19)
        Me.ShipmentTemplateListControl.Size = New System.Drawing.Size(372, 122)
        Me.ShipmentTemplateListControl.TabIndex = 0
        Me.ShipmentTemplateListControl.Name = "ShipmentTemplateListControl"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cbOrderStateNewItem)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 419)
        Me.GroupBox4.Size = New System.Drawing.Size(384, 50)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Import objednávek"
        Me.GroupBox4.Name = "GroupBox4"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nové objednávky označit jako:"
        Me.Label1.Name = "Label1"
        '
        'cbOrderStateNewItem
        '
        Me.cbOrderStateNewItem.DisplayMember = "Value"
        Me.cbOrderStateNewItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOrderStateNewItem.Location = New System.Drawing.Point(240, 19)
        Me.cbOrderStateNewItem.Size = New System.Drawing.Size(138, 21)
        Me.cbOrderStateNewItem.TabIndex = 1
        Me.cbOrderStateNewItem.Name = "cbOrderStateNewItem"
        '
        'ShopAukroPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(400, 480)
        Me.Size = New System.Drawing.Size(400, 480)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ShopAukroPanel"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AccountListControl As Ralvaro.App.Desktop.Forms.Setting.Shop.Aukro.AccountListControl
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TemplateListControl As Ralvaro.App.Desktop.Forms.Setting.Shop.Aukro.TemplateListControl
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ShipmentTemplateListControl As Ralvaro.App.Desktop.Forms.Setting.Shop.Aukro.ShipmentTemplateListControl
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbOrderStateNewItem As System.Windows.Forms.ComboBox
End Class
End Namespace
