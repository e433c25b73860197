Namespace Forms.Shop.Aukro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemDescriptionForm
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
        Me.components = New System.ComponentModel.Container()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.txtDescription = New FastColoredTextBoxNS.FastColoredTextBox()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.txtDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Platform.Database.IntegrationAukroItemDescription)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(374, 25)
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbClose
        '
        Me.tsbClose.Image = My.Resources.Resources.cancel_16
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(57, 22)
        Me.tsbClose.Text = "Zavřít"
        Me.tsbClose.ToolTipText = "Zavře okno předmětu.   Esc"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.AutoScrollMinSize = New System.Drawing.Size(179, 14)
        Me.txtDescription.BackBrush = Nothing
        Me.txtDescription.CharHeight = 14
        Me.txtDescription.CharWidth = 8
        Me.txtDescription.CommentPrefix = Nothing
        Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Description", True))
        Me.txtDescription.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.txtDescription.IsReplaceMode = False
        Me.txtDescription.Language = FastColoredTextBoxNS.Language.HTML
        Me.txtDescription.LeftBracket = Global.Microsoft.VisualBasic.ChrW(60)
        Me.txtDescription.LeftBracket2 = Global.Microsoft.VisualBasic.ChrW(40)
        Me.txtDescription.Location = New System.Drawing.Point(0, 26)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Paddings = New System.Windows.Forms.Padding(0)
        Me.txtDescription.RightBracket = Global.Microsoft.VisualBasic.ChrW(62)
        Me.txtDescription.RightBracket2 = Global.Microsoft.VisualBasic.ChrW(41)
        Me.txtDescription.SelectionColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.Size = New System.Drawing.Size(374, 347)
        Me.txtDescription.TabIndex = 0
        Me.txtDescription.Text = "FastColoredTextBox1"
        Me.txtDescription.Zoom = 100
        '
        'ItemDescriptionForm
        '
        Me.ClientSize = New System.Drawing.Size(374, 372)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DataSource = GetType(Ralvaro.Platform.Database.IntegrationAukroItemDescription)
        Me.MinimumSize = New System.Drawing.Size(390, 410)
        Me.Name = "ItemDescriptionForm"
        Me.Text = "Popis předmětu na Aukro.cz"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.txtDescription, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtDescription As FastColoredTextBoxNS.FastColoredTextBox
End Class
End Namespace
