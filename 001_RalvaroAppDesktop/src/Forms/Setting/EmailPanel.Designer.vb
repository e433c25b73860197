Namespace Forms.Setting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbMailSenderNotify = New System.Windows.Forms.CheckBox()
        Me.txtBcc = New System.Windows.Forms.TextBox()
        Me.lbBcc = New System.Windows.Forms.Label()
        Me.cbBccAllowed = New System.Windows.Forms.CheckBox()
        Me.gbAuthentication = New System.Windows.Forms.GroupBox()
        Me.txtMailPassword = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtMailLogin = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbAuthentication = New System.Windows.Forms.CheckBox()
        Me.txtMailSenderAddress = New System.Windows.Forms.TextBox()
        Me.lbMailSenderName = New System.Windows.Forms.Label()
        Me.cbMailSSL = New System.Windows.Forms.CheckBox()
        Me.txtMailSenderName = New System.Windows.Forms.TextBox()
        Me.lbMailSenderAddress = New System.Windows.Forms.Label()
        Me.txtMailPort = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMailServer = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Templates = New Ralvaro.App.Desktop.Forms.Setting.TemplateEmailControl()
        Me.GroupBox1.SuspendLayout()
        Me.gbAuthentication.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cbMailSenderNotify)
        Me.GroupBox1.Controls.Add(Me.txtBcc)
        Me.GroupBox1.Controls.Add(Me.lbBcc)
        Me.GroupBox1.Controls.Add(Me.cbBccAllowed)
        Me.GroupBox1.Controls.Add(Me.gbAuthentication)
        Me.GroupBox1.Controls.Add(Me.cbAuthentication)
        Me.GroupBox1.Controls.Add(Me.txtMailSenderAddress)
        Me.GroupBox1.Controls.Add(Me.lbMailSenderName)
        Me.GroupBox1.Controls.Add(Me.cbMailSSL)
        Me.GroupBox1.Controls.Add(Me.txtMailSenderName)
        Me.GroupBox1.Controls.Add(Me.lbMailSenderAddress)
        Me.GroupBox1.Controls.Add(Me.txtMailPort)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtMailServer)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 9)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(383, 312)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Emailový server"
        '
        'cbMailSenderNotify
        '
        Me.cbMailSenderNotify.AutoSize = True
        Me.cbMailSenderNotify.Location = New System.Drawing.Point(123, 121)
        Me.cbMailSenderNotify.Name = "cbMailSenderNotify"
        Me.cbMailSenderNotify.Size = New System.Drawing.Size(180, 17)
        Me.cbMailSenderNotify.TabIndex = 37
        Me.cbMailSenderNotify.Text = "Požadovat oznámení o přečtení"
        Me.cbMailSenderNotify.UseVisualStyleBackColor = True
        '
        'txtBcc
        '
        Me.txtBcc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBcc.Location = New System.Drawing.Point(123, 276)
        Me.txtBcc.MaxLength = 100
        Me.txtBcc.Name = "txtBcc"
        Me.txtBcc.Size = New System.Drawing.Size(232, 20)
        Me.txtBcc.TabIndex = 43
        '
        'lbBcc
        '
        Me.lbBcc.AutoSize = True
        Me.lbBcc.Location = New System.Drawing.Point(21, 279)
        Me.lbBcc.Name = "lbBcc"
        Me.lbBcc.Size = New System.Drawing.Size(91, 13)
        Me.lbBcc.TabIndex = 41
        Me.lbBcc.Text = "E-mailová adresa:"
        '
        'cbBccAllowed
        '
        Me.cbBccAllowed.AutoSize = True
        Me.cbBccAllowed.Location = New System.Drawing.Point(28, 253)
        Me.cbBccAllowed.Name = "cbBccAllowed"
        Me.cbBccAllowed.Size = New System.Drawing.Size(202, 17)
        Me.cbBccAllowed.TabIndex = 42
        Me.cbBccAllowed.Text = "Zasílat kopie všech zpráv na adresu:"
        Me.cbBccAllowed.UseVisualStyleBackColor = True
        '
        'gbAuthentication
        '
        Me.gbAuthentication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbAuthentication.Controls.Add(Me.txtMailPassword)
        Me.gbAuthentication.Controls.Add(Me.Label10)
        Me.gbAuthentication.Controls.Add(Me.txtMailLogin)
        Me.gbAuthentication.Controls.Add(Me.Label9)
        Me.gbAuthentication.Location = New System.Drawing.Point(15, 168)
        Me.gbAuthentication.Name = "gbAuthentication"
        Me.gbAuthentication.Size = New System.Drawing.Size(355, 75)
        Me.gbAuthentication.TabIndex = 40
        Me.gbAuthentication.TabStop = False
        Me.gbAuthentication.Text = "Přihlašovací údaje"
        '
        'txtMailPassword
        '
        Me.txtMailPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMailPassword.Location = New System.Drawing.Point(108, 46)
        Me.txtMailPassword.MaxLength = 100
        Me.txtMailPassword.Name = "txtMailPassword"
        Me.txtMailPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtMailPassword.Size = New System.Drawing.Size(232, 20)
        Me.txtMailPassword.TabIndex = 11
        Me.txtMailPassword.Text = "         "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Heslo:"
        '
        'txtMailLogin
        '
        Me.txtMailLogin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMailLogin.Location = New System.Drawing.Point(108, 24)
        Me.txtMailLogin.MaxLength = 100
        Me.txtMailLogin.Name = "txtMailLogin"
        Me.txtMailLogin.Size = New System.Drawing.Size(232, 20)
        Me.txtMailLogin.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Uživatelské jméno:"
        '
        'cbAuthentication
        '
        Me.cbAuthentication.AutoSize = True
        Me.cbAuthentication.Location = New System.Drawing.Point(28, 145)
        Me.cbAuthentication.Name = "cbAuthentication"
        Me.cbAuthentication.Size = New System.Drawing.Size(175, 17)
        Me.cbAuthentication.TabIndex = 39
        Me.cbAuthentication.Text = "SMTP server požaduje ověření"
        Me.cbAuthentication.UseVisualStyleBackColor = True
        '
        'txtMailSenderAddress
        '
        Me.txtMailSenderAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMailSenderAddress.Location = New System.Drawing.Point(123, 95)
        Me.txtMailSenderAddress.MaxLength = 100
        Me.txtMailSenderAddress.Name = "txtMailSenderAddress"
        Me.txtMailSenderAddress.Size = New System.Drawing.Size(232, 20)
        Me.txtMailSenderAddress.TabIndex = 36
        '
        'lbMailSenderName
        '
        Me.lbMailSenderName.AutoSize = True
        Me.lbMailSenderName.Location = New System.Drawing.Point(21, 76)
        Me.lbMailSenderName.Name = "lbMailSenderName"
        Me.lbMailSenderName.Size = New System.Drawing.Size(96, 13)
        Me.lbMailSenderName.TabIndex = 38
        Me.lbMailSenderName.Text = "Jméno odesílatele:"
        '
        'cbMailSSL
        '
        Me.cbMailSSL.AutoSize = True
        Me.cbMailSSL.Location = New System.Drawing.Point(123, 50)
        Me.cbMailSSL.Name = "cbMailSSL"
        Me.cbMailSSL.Size = New System.Drawing.Size(185, 17)
        Me.cbMailSSL.TabIndex = 33
        Me.cbMailSSL.Text = "Použít zabezpečené spojení SSL"
        Me.cbMailSSL.UseVisualStyleBackColor = True
        '
        'txtMailSenderName
        '
        Me.txtMailSenderName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMailSenderName.Location = New System.Drawing.Point(123, 73)
        Me.txtMailSenderName.MaxLength = 100
        Me.txtMailSenderName.Name = "txtMailSenderName"
        Me.txtMailSenderName.Size = New System.Drawing.Size(232, 20)
        Me.txtMailSenderName.TabIndex = 35
        '
        'lbMailSenderAddress
        '
        Me.lbMailSenderAddress.AutoSize = True
        Me.lbMailSenderAddress.Location = New System.Drawing.Point(21, 98)
        Me.lbMailSenderAddress.Name = "lbMailSenderAddress"
        Me.lbMailSenderAddress.Size = New System.Drawing.Size(91, 13)
        Me.lbMailSenderAddress.TabIndex = 34
        Me.lbMailSenderAddress.Text = "E-mailová adresa:"
        '
        'txtMailPort
        '
        Me.txtMailPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMailPort.Location = New System.Drawing.Point(301, 23)
        Me.txtMailPort.Name = "txtMailPort"
        Me.txtMailPort.Size = New System.Drawing.Size(54, 20)
        Me.txtMailPort.TabIndex = 31
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(266, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Port:"
        '
        'txtMailServer
        '
        Me.txtMailServer.Location = New System.Drawing.Point(123, 23)
        Me.txtMailServer.MaxLength = 100
        Me.txtMailServer.Name = "txtMailServer"
        Me.txtMailServer.Size = New System.Drawing.Size(137, 20)
        Me.txtMailServer.TabIndex = 30
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Adresa serveru:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Templates)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 337)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(383, 137)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Emailové šablony"
        '
        'Templates
        '
        Me.Templates.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Templates.Location = New System.Drawing.Point(7, 20)
        Me.Templates.Name = "Templates"
        Me.Templates.Size = New System.Drawing.Size(370, 111)
        Me.Templates.TabIndex = 0
        '
        'pnlSettingEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(400, 487)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "pnlSettingEmail"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(400, 487)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbAuthentication.ResumeLayout(False)
        Me.gbAuthentication.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cbMailSenderNotify As CheckBox
    Friend WithEvents txtBcc As TextBox
    Friend WithEvents lbBcc As Label
    Friend WithEvents cbBccAllowed As CheckBox
    Friend WithEvents gbAuthentication As GroupBox
    Friend WithEvents txtMailPassword As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtMailLogin As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents cbAuthentication As CheckBox
    Friend WithEvents txtMailSenderAddress As TextBox
    Friend WithEvents lbMailSenderName As Label
    Friend WithEvents cbMailSSL As CheckBox
    Friend WithEvents txtMailSenderName As TextBox
    Friend WithEvents lbMailSenderAddress As Label
    Friend WithEvents txtMailPort As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtMailServer As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Templates As TemplateEmailControl
End Class
End Namespace
