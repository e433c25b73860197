Namespace Forms.Setting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OwnerPanel
    Inherits System.Windows.Forms.UserControl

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

    'Vyžadováno návrhářem Windows Form
    Private components As System.ComponentModel.IContainer

    'POZNÁMKA: Následující procedura je vyžadována návrhářem Windows Form
    'Může být změněna pomocí Návrháře Windows Form.  
    'Neupravovat v editoru kódu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnOwnerSignatureLoad = New System.Windows.Forms.Button()
        Me.picOwnerSignature = New System.Windows.Forms.PictureBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnLogoLoad = New System.Windows.Forms.Button()
        Me.picOwnerLogo = New System.Windows.Forms.PictureBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtWww = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtDic = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtIco = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TaxGroupBox = New System.Windows.Forms.GroupBox()
        Me.IsVatIncludedCheckBox = New System.Windows.Forms.CheckBox()
        Me.AddressPanel = New Ralvaro.App.Desktop.Controls.AddressPanel()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOwnerSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOwnerLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TaxGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox11
        '
        Me.GroupBox11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox11.Controls.Add(Me.GroupBox12)
        Me.GroupBox11.Controls.Add(Me.btnOwnerSignatureLoad)
        Me.GroupBox11.Controls.Add(Me.picOwnerSignature)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 401)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(465, 121)
        Me.GroupBox11.TabIndex = 80
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Podpis"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Button2)
        Me.GroupBox12.Controls.Add(Me.PictureBox2)
        Me.GroupBox12.Location = New System.Drawing.Point(0, 127)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(319, 121)
        Me.GroupBox12.TabIndex = 53
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Logo"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Image = My.Resources.Resources.open_16x16
        Me.Button2.Location = New System.Drawing.Point(283, 19)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(30, 30)
        Me.Button2.TabIndex = 52
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(11, 19)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Padding = New System.Windows.Forms.Padding(3)
        Me.PictureBox2.Size = New System.Drawing.Size(266, 91)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 51
        Me.PictureBox2.TabStop = False
        '
        'btnOwnerSignatureLoad
        '
        Me.btnOwnerSignatureLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOwnerSignatureLoad.Image = My.Resources.Resources.open_16x16
        Me.btnOwnerSignatureLoad.Location = New System.Drawing.Point(429, 19)
        Me.btnOwnerSignatureLoad.Name = "btnOwnerSignatureLoad"
        Me.btnOwnerSignatureLoad.Size = New System.Drawing.Size(30, 30)
        Me.btnOwnerSignatureLoad.TabIndex = 52
        Me.btnOwnerSignatureLoad.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOwnerSignatureLoad.UseVisualStyleBackColor = True
        '
        'picOwnerSignature
        '
        Me.picOwnerSignature.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picOwnerSignature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picOwnerSignature.Location = New System.Drawing.Point(11, 19)
        Me.picOwnerSignature.Margin = New System.Windows.Forms.Padding(8)
        Me.picOwnerSignature.Name = "picOwnerSignature"
        Me.picOwnerSignature.Padding = New System.Windows.Forms.Padding(3)
        Me.picOwnerSignature.Size = New System.Drawing.Size(412, 91)
        Me.picOwnerSignature.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picOwnerSignature.TabIndex = 51
        Me.picOwnerSignature.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.GroupBox10)
        Me.GroupBox9.Controls.Add(Me.btnLogoLoad)
        Me.GroupBox9.Controls.Add(Me.picOwnerLogo)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 270)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(465, 121)
        Me.GroupBox9.TabIndex = 79
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Logo"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Button1)
        Me.GroupBox10.Controls.Add(Me.PictureBox1)
        Me.GroupBox10.Location = New System.Drawing.Point(0, 127)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(319, 121)
        Me.GroupBox10.TabIndex = 53
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Logo"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = My.Resources.Resources.open_16x16
        Me.Button1.Location = New System.Drawing.Point(283, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 30)
        Me.Button1.TabIndex = 52
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(11, 19)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Padding = New System.Windows.Forms.Padding(3)
        Me.PictureBox1.Size = New System.Drawing.Size(266, 91)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 51
        Me.PictureBox1.TabStop = False
        '
        'btnLogoLoad
        '
        Me.btnLogoLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLogoLoad.Image = My.Resources.Resources.open_16x16
        Me.btnLogoLoad.Location = New System.Drawing.Point(429, 19)
        Me.btnLogoLoad.Name = "btnLogoLoad"
        Me.btnLogoLoad.Size = New System.Drawing.Size(30, 30)
        Me.btnLogoLoad.TabIndex = 52
        Me.btnLogoLoad.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnLogoLoad.UseVisualStyleBackColor = True
        '
        'picOwnerLogo
        '
        Me.picOwnerLogo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picOwnerLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picOwnerLogo.Location = New System.Drawing.Point(11, 19)
        Me.picOwnerLogo.Margin = New System.Windows.Forms.Padding(8)
        Me.picOwnerLogo.Name = "picOwnerLogo"
        Me.picOwnerLogo.Padding = New System.Windows.Forms.Padding(3)
        Me.picOwnerLogo.Size = New System.Drawing.Size(412, 91)
        Me.picOwnerLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picOwnerLogo.TabIndex = 51
        Me.picOwnerLogo.TabStop = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(95, 247)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(40, 13)
        Me.Label32.TabIndex = 77
        Me.Label32.Text = "WWW"
        '
        'txtWww
        '
        Me.txtWww.Location = New System.Drawing.Point(141, 244)
        Me.txtWww.MaxLength = 100
        Me.txtWww.Name = "txtWww"
        Me.txtWww.Size = New System.Drawing.Size(174, 20)
        Me.txtWww.TabIndex = 78
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(110, 183)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(25, 13)
        Me.Label30.TabIndex = 76
        Me.Label30.Text = "DIČ"
        '
        'txtDic
        '
        Me.txtDic.Location = New System.Drawing.Point(141, 180)
        Me.txtDic.MaxLength = 20
        Me.txtDic.Name = "txtDic"
        Me.txtDic.Size = New System.Drawing.Size(174, 20)
        Me.txtDic.TabIndex = 71
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(110, 164)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(25, 13)
        Me.Label31.TabIndex = 74
        Me.Label31.Text = "IČO"
        '
        'txtIco
        '
        Me.txtIco.Location = New System.Drawing.Point(141, 161)
        Me.txtIco.MaxLength = 20
        Me.txtIco.Name = "txtIco"
        Me.txtIco.Size = New System.Drawing.Size(174, 20)
        Me.txtIco.TabIndex = 69
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(103, 228)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 72
        Me.Label14.Text = "Email"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(141, 225)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(174, 20)
        Me.txtEmail.TabIndex = 75
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(92, 209)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 70
        Me.Label13.Text = "Telefon"
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(141, 206)
        Me.txtPhone.MaxLength = 20
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(174, 20)
        Me.txtPhone.TabIndex = 73
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(18, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(376, 17)
        Me.Label19.TabIndex = 68
        Me.Label19.Text = "Informace o majiteli aplikace, budou použity při tisku jako adresa dodavatele:"
        '
        'TaxGroupBox
        '
        Me.TaxGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaxGroupBox.Controls.Add(Me.IsVatIncludedCheckBox)
        Me.TaxGroupBox.Location = New System.Drawing.Point(8, 528)
        Me.TaxGroupBox.Name = "TaxGroupBox"
        Me.TaxGroupBox.Size = New System.Drawing.Size(465, 49)
        Me.TaxGroupBox.TabIndex = 81
        Me.TaxGroupBox.TabStop = False
        Me.TaxGroupBox.Text = "Daně"
        '
        'IsVatIncludedCheckBox
        '
        Me.IsVatIncludedCheckBox.AutoSize = True
        Me.IsVatIncludedCheckBox.Location = New System.Drawing.Point(11, 19)
        Me.IsVatIncludedCheckBox.Name = "IsVatIncludedCheckBox"
        Me.IsVatIncludedCheckBox.Size = New System.Drawing.Size(142, 17)
        Me.IsVatIncludedCheckBox.TabIndex = 0
        Me.IsVatIncludedCheckBox.Text = "Vlastník je plátcem DPH"
        Me.IsVatIncludedCheckBox.UseVisualStyleBackColor = True
        '
        'AddressPanel
        '
        Me.AddressPanel.Location = New System.Drawing.Point(63, 30)
        Me.AddressPanel.MaximumSize = New System.Drawing.Size(400, 127)
        Me.AddressPanel.MinimumSize = New System.Drawing.Size(200, 127)
        Me.AddressPanel.Name = "AddressPanel"
        Me.AddressPanel.Size = New System.Drawing.Size(254, 127)
        Me.AddressPanel.TabIndex = 0
        '
        'OwnerPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(400, 590)
        Me.Controls.Add(Me.TaxGroupBox)
        Me.Controls.Add(Me.AddressPanel)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.txtWww)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.txtDic)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtIco)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.Label19)
        Me.Name = "OwnerPanel"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(491, 617)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOwnerSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOwnerLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TaxGroupBox.ResumeLayout(False)
        Me.TaxGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents Button2 As Button
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents btnOwnerSignatureLoad As Button
    Friend WithEvents picOwnerSignature As PictureBox
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents Button1 As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btnLogoLoad As Button
    Friend WithEvents picOwnerLogo As PictureBox
    Friend WithEvents Label32 As Label
    Friend WithEvents txtWww As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents txtDic As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents txtIco As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtPhone As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents AddressPanel As Ralvaro.App.Desktop.Controls.AddressPanel
    Private WithEvents TaxGroupBox As GroupBox
    Private WithEvents IsVatIncludedCheckBox As CheckBox
End Class
End Namespace
