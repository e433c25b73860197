Namespace Forms.Template
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DocumentTemplateForm
    Inherits Global.Ralvaro.App.Desktop.BindingForm

    'Form overrides dispose to clean up the component list.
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.ckbHide = New System.Windows.Forms.CheckBox()
        Me.txtTemplate = New FastColoredTextBoxNS.FastColoredTextBox()
        Me.cbScope = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FileNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateRangeCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.VersionComboBox = New System.Windows.Forms.ComboBox()
        Me.CollateCheckBox = New System.Windows.Forms.CheckBox()
        Me.CopiesTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.txtTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Platform.Database.DocumentTemplate)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Název formuláře"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(534, 25)
        Me.ToolStrip1.TabIndex = 4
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
        'txtName
        '
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Title", True))
        Me.txtName.Location = New System.Drawing.Point(112, 28)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(174, 20)
        Me.txtName.TabIndex = 0
        '
        'ckbHide
        '
        Me.ckbHide.AutoSize = True
        Me.ckbHide.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource, "Enabled", True))
        Me.ckbHide.Location = New System.Drawing.Point(309, 30)
        Me.ckbHide.Name = "ckbHide"
        Me.ckbHide.Size = New System.Drawing.Size(91, 17)
        Me.ckbHide.TabIndex = 10
        Me.ckbHide.Text = "Povoleno"
        Me.ckbHide.UseVisualStyleBackColor = True
        '
        'txtTemplate
        '
        Me.txtTemplate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTemplate.AutoScrollMinSize = New System.Drawing.Size(179, 14)
        Me.txtTemplate.BackBrush = Nothing
        Me.txtTemplate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTemplate.CharHeight = 14
        Me.txtTemplate.CharWidth = 8
        Me.txtTemplate.CommentPrefix = Nothing
        Me.txtTemplate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTemplate.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Content", True))
        Me.txtTemplate.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.txtTemplate.IsReplaceMode = False
        Me.txtTemplate.Language = FastColoredTextBoxNS.Language.HTML
        Me.txtTemplate.LeftBracket = Global.Microsoft.VisualBasic.ChrW(60)
        Me.txtTemplate.LeftBracket2 = Global.Microsoft.VisualBasic.ChrW(40)
        Me.txtTemplate.Location = New System.Drawing.Point(12, 122)
        Me.txtTemplate.Name = "txtTemplate"
        Me.txtTemplate.Paddings = New System.Windows.Forms.Padding(0)
        Me.txtTemplate.RightBracket = Global.Microsoft.VisualBasic.ChrW(62)
        Me.txtTemplate.RightBracket2 = Global.Microsoft.VisualBasic.ChrW(41)
        Me.txtTemplate.SelectionColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTemplate.Size = New System.Drawing.Size(510, 188)
        Me.txtTemplate.TabIndex = 25
        Me.txtTemplate.Text = "FastColoredTextBox1"
        Me.txtTemplate.Zoom = 100
        '
        'cbScope
        '
        Me.cbScope.DisplayMember = "Name"
        Me.cbScope.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbScope.FormattingEnabled = True
        Me.cbScope.Location = New System.Drawing.Point(112, 72)
        Me.cbScope.Name = "cbScope"
        Me.cbScope.Size = New System.Drawing.Size(174, 21)
        Me.cbScope.TabIndex = 2
        Me.cbScope.ValueMember = "Id"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(66, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Určení"
        '
        'FileNameTextBox
        '
        Me.FileNameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "OutputTitle", True))
        Me.FileNameTextBox.Location = New System.Drawing.Point(112, 50)
        Me.FileNameTextBox.MaxLength = 50
        Me.FileNameTextBox.Name = "FileNameTextBox"
        Me.FileNameTextBox.Size = New System.Drawing.Size(174, 20)
        Me.FileNameTextBox.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Název dokumentu"
        '
        'DateRangeCheckBox
        '
        Me.DateRangeCheckBox.AutoSize = True
        Me.DateRangeCheckBox.Location = New System.Drawing.Point(309, 70)
        Me.DateRangeCheckBox.Name = "DateRangeCheckBox"
        Me.DateRangeCheckBox.Size = New System.Drawing.Size(95, 17)
        Me.DateRangeCheckBox.TabIndex = 12
        Me.DateRangeCheckBox.Text = "Časový rozsah"
        Me.DateRangeCheckBox.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(72, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Verze"
        '
        'VersionComboBox
        '
        Me.VersionComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VersionComboBox.Items.AddRange(New Object() {"2013", "2014", "2018"})
        Me.VersionComboBox.Location = New System.Drawing.Point(112, 95)
        Me.VersionComboBox.Name = "VersionComboBox"
        Me.VersionComboBox.Size = New System.Drawing.Size(174, 21)
        Me.VersionComboBox.TabIndex = 3
        '
        'CollateCheckBox
        '
        Me.CollateCheckBox.AutoSize = True
        Me.CollateCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource, "Collated", True))
        Me.CollateCheckBox.Location = New System.Drawing.Point(309, 50)
        Me.CollateCheckBox.Name = "CollateCheckBox"
        Me.CollateCheckBox.Size = New System.Drawing.Size(85, 17)
        Me.CollateCheckBox.TabIndex = 11
        Me.CollateCheckBox.Text = "Kompletovat"
        Me.CollateCheckBox.UseVisualStyleBackColor = True
        '
        'CopiesTextBox
        '
        Me.CopiesTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Copies", True))
        Me.CopiesTextBox.Location = New System.Drawing.Point(350, 96)
        Me.CopiesTextBox.MaxLength = 50
        Me.CopiesTextBox.Name = "CopiesTextBox"
        Me.CopiesTextBox.Size = New System.Drawing.Size(54, 20)
        Me.CopiesTextBox.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(310, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Kopie"
        '
        'TemplatePrintForm
        '
        Me.ClientSize = New System.Drawing.Size(534, 322)
        Me.Controls.Add(Me.CopiesTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CollateCheckBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.VersionComboBox)
        Me.Controls.Add(Me.DateRangeCheckBox)
        Me.Controls.Add(Me.FileNameTextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbScope)
        Me.Controls.Add(Me.txtTemplate)
        Me.Controls.Add(Me.ckbHide)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label1)
        Me.DataSource = GetType(Ralvaro.Platform.Database.DocumentTemplate)
        Me.MinimumSize = New System.Drawing.Size(550, 350)
        Me.Name = "TemplatePrintForm"
        Me.Text = "Tiskový formulář"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.txtTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents VersionComboBox As System.Windows.Forms.ComboBox
    Private WithEvents txtName As System.Windows.Forms.TextBox
    Private WithEvents ckbHide As System.Windows.Forms.CheckBox
    Private WithEvents txtTemplate As FastColoredTextBoxNS.FastColoredTextBox
    Private WithEvents cbScope As System.Windows.Forms.ComboBox
    Private WithEvents FileNameTextBox As System.Windows.Forms.TextBox
    Private WithEvents DateRangeCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents CollateCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents CopiesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
End Namespace
