Namespace Forms.Product
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IntegrationAukroPanel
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripContainer4 = New System.Windows.Forms.ToolStripContainer()
        Me.ShopAukroDGV = New Ralvaro.App.Desktop.BasicGridView(Me.components)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbShopAukroAdd = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CreateButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssignButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModifyButton = New System.Windows.Forms.ToolStripButton()
        Me.RemoveButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PlayButton = New System.Windows.Forms.ToolStripButton()
        Me.StopButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbShopAukroShow = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ItemCollectionDisplayButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.DealCollectionDisplayButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripContainer4.ContentPanel.SuspendLayout()
        Me.ToolStripContainer4.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer4.SuspendLayout()
        CType(Me.ShopAukroDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer4
        '
        Me.ToolStripContainer4.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer4.ContentPanel
        '
        Me.ToolStripContainer4.ContentPanel.Controls.Add(Me.ShopAukroDGV)
        Me.ToolStripContainer4.ContentPanel.Size = New System.Drawing.Size(451, 475)
        Me.ToolStripContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer4.LeftToolStripPanelVisible = False
        Me.ToolStripContainer4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer4.Name = "ToolStripContainer4"
        Me.ToolStripContainer4.RightToolStripPanelVisible = False
        Me.ToolStripContainer4.Size = New System.Drawing.Size(451, 500)
        Me.ToolStripContainer4.TabIndex = 1
        Me.ToolStripContainer4.Text = "ToolStripContainer4"
        '
        'ToolStripContainer4.TopToolStripPanel
        '
        Me.ToolStripContainer4.TopToolStripPanel.Controls.Add(Me.ToolStrip2)
        '
        'ShopAukroDGV
        '
        Me.ShopAukroDGV.AllowUserToAddRows = False
        Me.ShopAukroDGV.AllowUserToDeleteRows = False
        Me.ShopAukroDGV.AllowUserToOrderColumns = True
        Me.ShopAukroDGV.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ShopAukroDGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ShopAukroDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ShopAukroDGV.DefaultCellStyle = DataGridViewCellStyle2
        Me.ShopAukroDGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShopAukroDGV.Location = New System.Drawing.Point(0, 0)
        Me.ShopAukroDGV.Name = "ShopAukroDGV"
        Me.ShopAukroDGV.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ShopAukroDGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.ShopAukroDGV.RowHeadersWidth = 30
        Me.ShopAukroDGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ShopAukroDGV.RowTemplate.Height = 18
        Me.ShopAukroDGV.RowTemplate.ReadOnly = True
        Me.ShopAukroDGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ShopAukroDGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ShopAukroDGV.Size = New System.Drawing.Size(451, 475)
        Me.ShopAukroDGV.TabIndex = 0
        Me.ShopAukroDGV.UseSort = True
        Me.ShopAukroDGV.ViewName = "product_shop_aukro_offer"
        Me.ShopAukroDGV.ViewProvider = Nothing
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbShopAukroAdd, Me.ModifyButton, Me.RemoveButton, Me.ToolStripSeparator2, Me.PlayButton, Me.StopButton, Me.ToolStripSeparator1, Me.tsbShopAukroShow})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(418, 25)
        Me.ToolStrip2.TabIndex = 0
        '
        'tsbShopAukroAdd
        '
        Me.tsbShopAukroAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateButton, Me.AssignButton})
        Me.tsbShopAukroAdd.Image = My.Resources.Resources.add_16x16
        Me.tsbShopAukroAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShopAukroAdd.Name = "tsbShopAukroAdd"
        Me.tsbShopAukroAdd.Size = New System.Drawing.Size(67, 22)
        Me.tsbShopAukroAdd.Text = "&Přidat"
        Me.tsbShopAukroAdd.ToolTipText = "Přidat nabídku (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí okno pro přidání nabídky pro Aukro.cz. Tuto nabídku" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bude posléze možné exportovat k prodeji n" &
    "a Aukro.cz."
        '
        'CreateButton
        '
        Me.CreateButton.Name = "CreateButton"
        Me.CreateButton.Size = New System.Drawing.Size(157, 22)
        Me.CreateButton.Text = "&Novou nabídku"
        Me.CreateButton.ToolTipText = "Vytvořit novou nabídku (Alt+P+N)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro vytvoření nové Aukro nabídky k tomu" &
    "to zboží."
        '
        'AssignButton
        '
        Me.AssignButton.Name = "AssignButton"
        Me.AssignButton.Size = New System.Drawing.Size(157, 22)
        Me.AssignButton.Text = "&Vybrat existující"
        Me.AssignButton.ToolTipText = "Kopírovat nabídku z výběru (Alt+P+K+V)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno s výpisem všech evidovaných Aukro nab" &
    "ídek. Vybranou" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nabídku odebere z původního zboží a přiřadí k tomuto zbo" &
    "ží."
        '
        'ModifyButton
        '
        Me.ModifyButton.Image = My.Resources.Resources.edit_16x16
        Me.ModifyButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModifyButton.Name = "ModifyButton"
        Me.ModifyButton.Size = New System.Drawing.Size(66, 22)
        Me.ModifyButton.Text = "&Opravit"
        Me.ModifyButton.ToolTipText = "Opravit nabídku (Alt+O)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí okno pro editaci nabídky pro Aukro.cz."
        '
        'RemoveButton
        '
        Me.RemoveButton.Image = My.Resources.Resources.remove_16x16
        Me.RemoveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Size = New System.Drawing.Size(65, 22)
        Me.RemoveButton.Text = "&Smazat"
        Me.RemoveButton.ToolTipText = "Smazat nabídku (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vymaže aktuálně označenou nabídku pro Aukro.cz. Vymazáním" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "zůstanou zachovány všechny evidované prodané předměty i" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "uskutečněné prodeje. Vymaže se " &
    "pouze popis nabídky."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'PlayButton
        '
        Me.PlayButton.Enabled = False
        Me.PlayButton.Image = My.Resources.Resources.play
        Me.PlayButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PlayButton.Name = "PlayButton"
        Me.PlayButton.Size = New System.Drawing.Size(63, 22)
        Me.PlayButton.Text = "&Spustit"
        Me.PlayButton.ToolTipText = "Vystavit nabídku (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vystaví označenou nabídku na Aukro.cz."
        '
        'StopButton
        '
        Me.StopButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.StopButton.Enabled = False
        Me.StopButton.Image = My.Resources.Resources._stop
        Me.StopButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(23, 22)
        Me.StopButton.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbShopAukroShow
        '
        Me.tsbShopAukroShow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemCollectionDisplayButton, Me.DealCollectionDisplayButton})
        Me.tsbShopAukroShow.Image = My.Resources.Resources.select_form
        Me.tsbShopAukroShow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShopAukroShow.Name = "tsbShopAukroShow"
        Me.tsbShopAukroShow.Size = New System.Drawing.Size(79, 22)
        Me.tsbShopAukroShow.Text = "&Zobrazit"
        Me.tsbShopAukroShow.ToolTipText = "Zobrazit možnosti (Alt+Z)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí položky související s aktuálním zbožím."
        '
        'ItemCollectionDisplayButton
        '
        Me.ItemCollectionDisplayButton.Image = My.Resources.Resources.blogs_stack
        Me.ItemCollectionDisplayButton.Name = "ItemCollectionDisplayButton"
        Me.ItemCollectionDisplayButton.Size = New System.Drawing.Size(181, 22)
        Me.ItemCollectionDisplayButton.Text = "Vystavené &předměty"
        Me.ItemCollectionDisplayButton.ToolTipText = "Zobrazit vystavené nabídky (Alt+N)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí všechny nabídky (předměty) vystavené na Aukro.cz, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "k" &
    "teré souvisejí s aktuálně otevřeným zbožím."
        '
        'DealCollectionDisplayButton
        '
        Me.DealCollectionDisplayButton.Image = My.Resources.Resources.shopping_basket_arrow
        Me.DealCollectionDisplayButton.Name = "DealCollectionDisplayButton"
        Me.DealCollectionDisplayButton.Size = New System.Drawing.Size(181, 22)
        Me.DealCollectionDisplayButton.Text = "Realizované p&rodeje"
        Me.DealCollectionDisplayButton.ToolTipText = "Zobrazit realizované prodeje (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí všechny prodeje realizované přes Aukro.cz, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "k" &
    "teré souvisejí s aktuálně otevřeným zbožím."
        '
        'IntegrationAukroPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStripContainer4)
        Me.Name = "IntegrationAukroPanel"
        Me.Size = New System.Drawing.Size(451, 500)
        Me.ToolStripContainer4.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer4.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer4.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer4.ResumeLayout(False)
        Me.ToolStripContainer4.PerformLayout()
        CType(Me.ShopAukroDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripContainer4 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ShopAukroDGV As BasicGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbShopAukroAdd As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CreateButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModifyButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbShopAukroShow As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ItemCollectionDisplayButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DealCollectionDisplayButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssignButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents StopButton As System.Windows.Forms.ToolStripButton
    Private WithEvents PlayButton As System.Windows.Forms.ToolStripButton
End Class
End Namespace
