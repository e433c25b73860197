Namespace Forms.Template
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EmailTemplateForm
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SubjectTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ScopeComboBox = New System.Windows.Forms.ComboBox()
        Me.HtmlCheckBox = New System.Windows.Forms.CheckBox()
        Me.AttachmentCheckBox = New System.Windows.Forms.CheckBox()
        Me.AttachmentComboBox = New System.Windows.Forms.ComboBox()
        Me.ContentTextBox = New FastColoredTextBoxNS.FastColoredTextBox()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ContentTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Model.TemplateEmail)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(534, 25)
        Me.ToolStrip1.TabIndex = 10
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
        Me.Label1.Location = New System.Drawing.Point(12, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Název šablony"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Title", True))
        Me.TitleTextBox.Location = New System.Drawing.Point(112, 31)
        Me.TitleTextBox.MaxLength = 100
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(200, 20)
        Me.TitleTextBox.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Předmět"
        '
        'SubjectTextBox
        '
        Me.SubjectTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SubjectTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Subject", True))
        Me.SubjectTextBox.Location = New System.Drawing.Point(112, 57)
        Me.SubjectTextBox.MaxLength = 255
        Me.SubjectTextBox.Name = "SubjectTextBox"
        Me.SubjectTextBox.Size = New System.Drawing.Size(410, 20)
        Me.SubjectTextBox.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Určení"
        '
        'ScopeComboBox
        '
        Me.ScopeComboBox.DisplayMember = "Name"
        Me.ScopeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ScopeComboBox.Location = New System.Drawing.Point(112, 83)
        Me.ScopeComboBox.Name = "ScopeComboBox"
        Me.ScopeComboBox.Size = New System.Drawing.Size(200, 21)
        Me.ScopeComboBox.TabIndex = 2
        '
        'HtmlCheckBox
        '
        Me.HtmlCheckBox.AutoSize = True
        Me.HtmlCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource, "HTML", True))
        Me.HtmlCheckBox.Location = New System.Drawing.Point(330, 33)
        Me.HtmlCheckBox.Name = "HtmlCheckBox"
        Me.HtmlCheckBox.TabIndex = 3
        Me.HtmlCheckBox.Text = "HTML"
        Me.HtmlCheckBox.UseVisualStyleBackColor = True
        '
        'AttachmentCheckBox
        '
        Me.AttachmentCheckBox.AutoSize = True
        Me.AttachmentCheckBox.Location = New System.Drawing.Point(15, 112)
        Me.AttachmentCheckBox.Name = "AttachmentCheckBox"
        Me.AttachmentCheckBox.TabIndex = 4
        Me.AttachmentCheckBox.Text = "Příloha"
        Me.AttachmentCheckBox.UseVisualStyleBackColor = True
        '
        'AttachmentComboBox
        '
        Me.AttachmentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AttachmentComboBox.Location = New System.Drawing.Point(112, 110)
        Me.AttachmentComboBox.Name = "AttachmentComboBox"
        Me.AttachmentComboBox.Size = New System.Drawing.Size(200, 21)
        Me.AttachmentComboBox.TabIndex = 5
        '
        'ContentTextBox
        '
        Me.ContentTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ContentTextBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ContentTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Content", True))
        Me.ContentTextBox.Language = FastColoredTextBoxNS.Language.HTML
        Me.ContentTextBox.Location = New System.Drawing.Point(12, 140)
        Me.ContentTextBox.Name = "ContentTextBox"
        Me.ContentTextBox.Size = New System.Drawing.Size(510, 210)
        Me.ContentTextBox.TabIndex = 6
        '
        'EmailTemplateForm
        '
        Me.ClientSize = New System.Drawing.Size(534, 362)
        Me.Controls.Add(Me.ContentTextBox)
        Me.Controls.Add(Me.AttachmentComboBox)
        Me.Controls.Add(Me.AttachmentCheckBox)
        Me.Controls.Add(Me.HtmlCheckBox)
        Me.Controls.Add(Me.ScopeComboBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.SubjectTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MinimumSize = New System.Drawing.Size(550, 400)
        Me.Name = "EmailTemplateForm"
        Me.Text = "Emailová šablona"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ContentTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Private WithEvents SubjectTextBox As System.Windows.Forms.TextBox
    Private WithEvents ScopeComboBox As System.Windows.Forms.ComboBox
    Private WithEvents HtmlCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents AttachmentCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents AttachmentComboBox As System.Windows.Forms.ComboBox
    Private WithEvents ContentTextBox As FastColoredTextBoxNS.FastColoredTextBox
End Class
End Namespace
