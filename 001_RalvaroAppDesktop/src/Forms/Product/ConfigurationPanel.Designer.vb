Namespace Forms.Product
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigurationPanel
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
        Me.ConfigurationBGV = New Ralvaro.App.Desktop.BasicGridView(Me.components)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbShopAukroAdd = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbShopAukroAddNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopySelectedButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyChooseButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChooseButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbShopAukroEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbShopAukroRemove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbShopAukroExport = New System.Windows.Forms.ToolStripButton()
        Me.tsbShopAukroShow = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbShopAukroShowItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbShopAukroShowDeal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripContainer4.ContentPanel.SuspendLayout()
        Me.ToolStripContainer4.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer4.SuspendLayout()
        CType(Me.ConfigurationBGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer4
        '
        '
        'ToolStripContainer4.BottomToolStripPanel
        '
        Me.ToolStripContainer4.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer4.ContentPanel
        '
        Me.ToolStripContainer4.ContentPanel.Controls.Add(Me.ConfigurationBGV)
        Me.ToolStripContainer4.ContentPanel.Size = New System.Drawing.Size(413, 500)
        Me.ToolStripContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer4.LeftToolStripPanelVisible = False
        Me.ToolStripContainer4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer4.Name = "ToolStripContainer4"
        Me.ToolStripContainer4.RightToolStripPanelVisible = False
        Me.ToolStripContainer4.Size = New System.Drawing.Size(413, 500)
        Me.ToolStripContainer4.TabIndex = 1
        Me.ToolStripContainer4.Text = "ToolStripContainer4"
        '
        'ToolStripContainer4.TopToolStripPanel
        '
        Me.ToolStripContainer4.TopToolStripPanel.Controls.Add(Me.ToolStrip2)
        '
        'ConfigurationBGV
        '
        Me.ConfigurationBGV.AllowUserToAddRows = False
        Me.ConfigurationBGV.AllowUserToDeleteRows = False
        Me.ConfigurationBGV.AllowUserToOrderColumns = True
        Me.ConfigurationBGV.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ConfigurationBGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ConfigurationBGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ConfigurationBGV.DefaultCellStyle = DataGridViewCellStyle2
        Me.ConfigurationBGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConfigurationBGV.Location = New System.Drawing.Point(0, 0)
        Me.ConfigurationBGV.Name = "ShopAukroDGV"
        Me.ConfigurationBGV.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ConfigurationBGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.ConfigurationBGV.RowHeadersWidth = 30
        Me.ConfigurationBGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ConfigurationBGV.RowTemplate.Height = 18
        Me.ConfigurationBGV.RowTemplate.ReadOnly = True
        Me.ConfigurationBGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ConfigurationBGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ConfigurationBGV.Size = New System.Drawing.Size(413, 500)
        Me.ConfigurationBGV.TabIndex = 0
        Me.ConfigurationBGV.UseSort = True
        Me.ConfigurationBGV.ViewName = "product_configuration"
        Me.ConfigurationBGV.ViewProvider = Nothing
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbShopAukroAdd, Me.tsbShopAukroEdit, Me.tsbShopAukroRemove, Me.ToolStripSeparator2, Me.tsbShopAukroExport, Me.tsbShopAukroShow})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(363, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Visible = False
        '
        'tsbShopAukroAdd
        '
        Me.tsbShopAukroAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbShopAukroAddNew, Me.CopyButton, Me.ChooseButton})
        Me.tsbShopAukroAdd.Image = My.Resources.Resources.add_16x16
        Me.tsbShopAukroAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShopAukroAdd.Name = "tsbShopAukroAdd"
        Me.tsbShopAukroAdd.Size = New System.Drawing.Size(67, 22)
        Me.tsbShopAukroAdd.Text = "&Přidat"
        Me.tsbShopAukroAdd.ToolTipText = "Přidat nabídku (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí okno pro" &
    " přidání nabídky pro Aukro.cz. Tuto nabídku" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bude posléze mož" &
    "né exportovat k prodeji na Aukro.cz."
        '
        'tsbShopAukroAddNew
        '
        Me.tsbShopAukroAddNew.Name = "tsbShopAukroAddNew"
        Me.tsbShopAukroAddNew.Size = New System.Drawing.Size(156, 22)
        Me.tsbShopAukroAddNew.Text = "&Novou nabídku"
        Me.tsbShopAukroAddNew.ToolTipText = "Vytvořit novou nabídku (Alt+P+N)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno pro vytvoření nové A" &
    "ukro nabídky k tomuto zboží."
        '
        'CopyButton
        '
        Me.CopyButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopySelectedButton, Me.CopyChooseButton})
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Size = New System.Drawing.Size(156, 22)
        Me.CopyButton.Text = "&Kopírovat"
        '
        'CopySelectedButton
        '
        Me.CopySelectedButton.Name = "CopySelectedButton"
        Me.CopySelectedButton.Size = New System.Drawing.Size(180, 22)
        Me.CopySelectedButton.Text = "&Označenou nabídku"
        Me.CopySelectedButton.ToolTipText = "Kopírovat aktuálně označenou nabídku (Alt+P+K+O)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vytvoř" &
    "í kopii aktuálně označené nabídky."
        '
        'CopyChooseButton
        '
        Me.CopyChooseButton.Name = "CopyChooseButton"
        Me.CopyChooseButton.Size = New System.Drawing.Size(180, 22)
        Me.CopyChooseButton.Text = "&Vybrat existující"
        Me.CopyChooseButton.ToolTipText = "Kopírovat nabídku z výběru (Alt+P+K+V)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno s výpisem všech ev" &
    "idovaných Aukro nabídek." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vybranou nabídku zkopíruje a přiřadí k tomuto zboží." &
    ""
        '
        'ChooseButton
        '
        Me.ChooseButton.Name = "ChooseButton"
        Me.ChooseButton.Size = New System.Drawing.Size(156, 22)
        Me.ChooseButton.Text = "&Vybrat existující"
        Me.ChooseButton.ToolTipText = "Kopírovat nabídku z výběru (Alt+P+K+V)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otevře okno s výpisem všech ev" &
    "idovaných Aukro nabídek. Vybranou" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nabídku odebere z původního zbož" &
    "í a přiřadí k tomuto zboží."
        '
        'tsbShopAukroEdit
        '
        Me.tsbShopAukroEdit.Image = My.Resources.Resources.edit_16x16
        Me.tsbShopAukroEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShopAukroEdit.Name = "tsbShopAukroEdit"
        Me.tsbShopAukroEdit.Size = New System.Drawing.Size(66, 22)
        Me.tsbShopAukroEdit.Text = "&Opravit"
        Me.tsbShopAukroEdit.ToolTipText = "Opravit nabídku (Alt+O)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí okno pro editaci nabídky pr" &
    "o Aukro.cz."
        '
        'tsbShopAukroRemove
        '
        Me.tsbShopAukroRemove.Image = My.Resources.Resources.remove_16x16
        Me.tsbShopAukroRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShopAukroRemove.Name = "tsbShopAukroRemove"
        Me.tsbShopAukroRemove.Size = New System.Drawing.Size(65, 22)
        Me.tsbShopAukroRemove.Text = "&Smazat"
        Me.tsbShopAukroRemove.ToolTipText = "Smazat nabídku (Alt+S)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vymaže aktuálně označenou nabídku p" &
    "ro Aukro.cz. Vymazáním" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "zůstanou zachovány všechny evidované" &
    " prodané předměty i" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "uskutečněné prodeje. Vymaže se pouze" &
    " popis nabídky."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbShopAukroExport
        '
        Me.tsbShopAukroExport.Image = My.Resources.Resources.blog_arrow_16
        Me.tsbShopAukroExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShopAukroExport.Name = "tsbShopAukroExport"
        Me.tsbShopAukroExport.Size = New System.Drawing.Size(68, 22)
        Me.tsbShopAukroExport.Text = "&Vystavit"
        Me.tsbShopAukroExport.ToolTipText = "Vystavit nabídku (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vystaví označenou nabídku na Aukro" &
    ".cz."
        '
        'tsbShopAukroShow
        '
        Me.tsbShopAukroShow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbShopAukroShowItem, Me.tsbShopAukroShowDeal})
        Me.tsbShopAukroShow.Image = My.Resources.Resources.select_form
        Me.tsbShopAukroShow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShopAukroShow.Name = "tsbShopAukroShow"
        Me.tsbShopAukroShow.Size = New System.Drawing.Size(79, 22)
        Me.tsbShopAukroShow.Text = "&Zobrazit"
        Me.tsbShopAukroShow.ToolTipText = "Zobrazit možnosti (Alt+Z)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí položky související s aktuáln" &
    "ím zbožím."
        '
        'tsbShopAukroShowItem
        '
        Me.tsbShopAukroShowItem.Image = My.Resources.Resources.blogs_stack
        Me.tsbShopAukroShowItem.Name = "tsbShopAukroShowItem"
        Me.tsbShopAukroShowItem.Size = New System.Drawing.Size(181, 22)
        Me.tsbShopAukroShowItem.Text = "Vystavené &předměty"
        Me.tsbShopAukroShowItem.ToolTipText = "Zobrazit vystavené nabídky (Alt+N)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí všechny nabídky (předmě" &
    "ty) vystavené na Aukro.cz, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "které souvisejí s aktuálně otevřen" &
    "ým zbožím."
        '
        'tsbShopAukroShowDeal
        '
        Me.tsbShopAukroShowDeal.Image = My.Resources.Resources.shopping_basket_arrow
        Me.tsbShopAukroShowDeal.Name = "tsbShopAukroShowDeal"
        Me.tsbShopAukroShowDeal.Size = New System.Drawing.Size(181, 22)
        Me.tsbShopAukroShowDeal.Text = "Realizované p&rodeje"
        Me.tsbShopAukroShowDeal.ToolTipText = "Zobrazit realizované prodeje (Alt+P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zobrazí všechny prodeje real" &
    "izované přes Aukro.cz, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "které souvisejí s aktuálně otevřen" &
    "ým zbožím."
        '
        'ConfigurationPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStripContainer4)
        Me.Name = "ConfigurationPanel"
        Me.Size = New System.Drawing.Size(413, 500)
        Me.ToolStripContainer4.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer4.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer4.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer4.ResumeLayout(False)
        Me.ToolStripContainer4.PerformLayout()
        CType(Me.ConfigurationBGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ToolTip As System.Windows.Forms.ToolTip
    Private WithEvents ToolStripContainer4 As System.Windows.Forms.ToolStripContainer
    Private WithEvents ConfigurationBGV As Ralvaro.App.Desktop.BasicGridView
    Private WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Private WithEvents tsbShopAukroAdd As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents tsbShopAukroAddNew As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CopyButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsbShopAukroEdit As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbShopAukroRemove As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbShopAukroExport As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbShopAukroShow As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents tsbShopAukroShowItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsbShopAukroShowDeal As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CopySelectedButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CopyChooseButton As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ChooseButton As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
