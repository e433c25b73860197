Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingForm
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
        Me.components = New System.ComponentModel.Container
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Zobrazení")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Email")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CSV export")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("XML export")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Vlastník")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tiskové formuláře")
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Obecné", New System.Windows.Forms.TreeNode() {TreeNode8, TreeNode9, TreeNode10, TreeNode11, TreeNode13, TreeNode12})
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Faktury")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nákupy")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Objednávky")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Platby")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Zákaznické")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dodavatelské")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reklamace", New System.Windows.Forms.TreeNode() {TreeNode6, TreeNode7})
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Zásilky")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Zboží")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Aukro.cz")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Internetový obchod")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Externí systémy", New System.Windows.Forms.TreeNode() {TreeNode18, TreeNode19})
        Me.SettingsToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SettingBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.SettingSplitContainer = New System.Windows.Forms.SplitContainer
        Me.toolMain = New System.Windows.Forms.ToolStrip
        Me.tsbOK = New System.Windows.Forms.ToolStripButton
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton
        Me.SettingTree = New System.Windows.Forms.TreeView
        Me.lblSelectCategory = New System.Windows.Forms.Label
        CType(Me.SettingBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SettingSplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SettingSplitContainer.Panel1.SuspendLayout()
        Me.SettingSplitContainer.Panel2.SuspendLayout()
        Me.SettingSplitContainer.SuspendLayout()
        Me.toolMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'SettingBS
        '
        Me.SettingBS.DataSource = GetType(Ralvaro.Platform.Database.Setting)
        '
        'SettingSplitContainer
        '
        Me.SettingSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SettingSplitContainer.IsSplitterFixed = True
        Me.SettingSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.SettingSplitContainer.Name = "SettingSplitContainer"
        '
        'SettingSplitContainer.Panel1
        '
        Me.SettingSplitContainer.Panel1.Controls.Add(Me.toolMain)
        Me.SettingSplitContainer.Panel1.Controls.Add(Me.SettingTree)
        '
        'SettingSplitContainer.Panel2
        '
        Me.SettingSplitContainer.Panel2.Controls.Add(Me.lblSelectCategory)
        Me.SettingSplitContainer.Size = New System.Drawing.Size(584, 362)
        Me.SettingSplitContainer.SplitterDistance = 150
        Me.SettingSplitContainer.TabIndex = 69
        '
        'toolMain
        '
        Me.toolMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.toolMain.Location = New System.Drawing.Point(0, 0)
        Me.toolMain.Name = "toolMain"
        Me.toolMain.Size = New System.Drawing.Size(150, 25)
        Me.toolMain.TabIndex = 69
        Me.toolMain.Text = "ToolStrip1"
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
        'SettingTree
        '
        Me.SettingTree.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SettingTree.HideSelection = False
        Me.SettingTree.Location = New System.Drawing.Point(0, 25)
        Me.SettingTree.Name = "SettingTree"
        TreeNode8.Name = "view"
        TreeNode8.Text = "Zobrazení"
        TreeNode9.Name = "email"
        TreeNode9.Text = "Email"
        TreeNode10.Name = "csv"
        TreeNode10.Text = "CSV export"
        TreeNode11.Name = "xml"
        TreeNode11.Text = "XML export"
        TreeNode12.Name = "owner"
        TreeNode13.Name = "print"
        TreeNode13.Text = "Tiskové formuláře"
        TreeNode12.Text = "Vlastník"
        TreeNode1.Name = "main"
        TreeNode1.Text = "Obecné"
        TreeNode1.ToolTipText = "Obecné nastavení programu."
        TreeNode2.Name = "invoice"
        TreeNode2.Text = "Faktury"
        TreeNode3.Name = "buy"
        TreeNode3.Text = "Nákupy"
        TreeNode4.Name = "sell"
        TreeNode4.Text = "Objednávky"
        TreeNode5.Name = "payment"
        TreeNode5.Text = "Platby"
        TreeNode6.Name = "servis_customer"
        TreeNode6.Text = "Zákaznické"
        TreeNode7.Name = "servis_dealer"
        TreeNode7.Text = "Dodavatelské"
        TreeNode14.Name = "servis"
        TreeNode14.Text = "Reklamace"
        TreeNode16.Name = "parcel"
        TreeNode16.Text = "Zásilky"
        TreeNode17.Name = "product"
        TreeNode17.Text = "Zboží"
        TreeNode18.Name = "shop_aukro"
        TreeNode18.Text = "Aukro.cz"
        TreeNode19.Name = "shop"
        TreeNode19.Text = "Internetový obchod"
        TreeNode20.Name = "external"
        TreeNode20.Text = "Externí systémy"
        Me.SettingTree.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode14, TreeNode16, TreeNode17, TreeNode20})
        Me.SettingTree.Size = New System.Drawing.Size(150, 337)
        Me.SettingTree.TabIndex = 0
        '
        'lblSelectCategory
        '
        Me.lblSelectCategory.AutoSize = True
        Me.lblSelectCategory.Location = New System.Drawing.Point(112, 168)
        Me.lblSelectCategory.Name = "lblSelectCategory"
        Me.lblSelectCategory.Size = New System.Drawing.Size(234, 13)
        Me.lblSelectCategory.TabIndex = 0
        Me.lblSelectCategory.Text = "<- Vyberte konkrétní kategorii v levé nabídce <-"
        '
        'SettingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 362)
        Me.Controls.Add(Me.SettingSplitContainer)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(600, 4096)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "SettingForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nastavení"
        CType(Me.SettingBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SettingSplitContainer.Panel1.ResumeLayout(False)
        Me.SettingSplitContainer.Panel1.PerformLayout()
        Me.SettingSplitContainer.Panel2.ResumeLayout(False)
        Me.SettingSplitContainer.Panel2.PerformLayout()
        CType(Me.SettingSplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SettingSplitContainer.ResumeLayout(False)
        Me.toolMain.ResumeLayout(False)
        Me.toolMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SettingsToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents SettingBS As System.Windows.Forms.BindingSource
    Friend WithEvents SettingSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents SettingTree As System.Windows.Forms.TreeView
    Friend WithEvents toolMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblSelectCategory As System.Windows.Forms.Label
End Class
End Namespace
