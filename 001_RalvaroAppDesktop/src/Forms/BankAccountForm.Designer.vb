Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BankAccountForm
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtAccount = New System.Windows.Forms.TextBox()
        Me.txtBank = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Help = New System.Windows.Forms.PictureBox()
        Me.lblFioToken = New System.Windows.Forms.Label()
        Me.txtFioToken = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbSchema = New System.Windows.Forms.ComboBox()
        Me.IbanTextBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Help, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Model.BankAccount)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Název účtu:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Číslo účtu:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(253, 25)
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
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Name", True))
        Me.txtName.Location = New System.Drawing.Point(83, 27)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(158, 20)
        Me.txtName.TabIndex = 0
        '
        'txtAccount
        '
        Me.txtAccount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccount.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Account", True))
        Me.txtAccount.Location = New System.Drawing.Point(83, 49)
        Me.txtAccount.MaxLength = 20
        Me.txtAccount.Name = "txtAccount"
        Me.txtAccount.Size = New System.Drawing.Size(117, 20)
        Me.txtAccount.TabIndex = 1
        '
        'txtBank
        '
        Me.txtBank.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBank.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Bank", True))
        Me.txtBank.Location = New System.Drawing.Point(206, 49)
        Me.txtBank.MaxLength = 4
        Me.txtBank.Name = "txtBank"
        Me.txtBank.Size = New System.Drawing.Size(35, 20)
        Me.txtBank.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Help)
        Me.GroupBox1.Controls.Add(Me.lblFioToken)
        Me.GroupBox1.Controls.Add(Me.txtFioToken)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cbSchema)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 101)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(229, 79)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Import dat"
        '
        'Help
        '
        Me.Help.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Help.Image = My.Resources.Resources.help_16
        Me.Help.Location = New System.Drawing.Point(205, 49)
        Me.Help.Name = "Help"
        Me.Help.Size = New System.Drawing.Size(16, 16)
        Me.Help.TabIndex = 11
        Me.Help.TabStop = False
        '
        'lblFioToken
        '
        Me.lblFioToken.AutoSize = True
        Me.lblFioToken.Location = New System.Drawing.Point(24, 50)
        Me.lblFioToken.Name = "lblFioToken"
        Me.lblFioToken.Size = New System.Drawing.Size(41, 13)
        Me.lblFioToken.TabIndex = 10
        Me.lblFioToken.Text = "Token:"
        '
        'txtFioToken
        '
        Me.txtFioToken.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFioToken.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "FioToken", True))
        Me.txtFioToken.Location = New System.Drawing.Point(71, 47)
        Me.txtFioToken.MaxLength = 64
        Me.txtFioToken.Name = "txtFioToken"
        Me.txtFioToken.Size = New System.Drawing.Size(128, 20)
        Me.txtFioToken.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Schéma:"
        '
        'cbSchema
        '
        Me.cbSchema.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbSchema.DataBindings.Add(New System.Windows.Forms.Binding("SelectedIndex", Me.BindingSource, "ImportSchema", True))
        Me.cbSchema.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSchema.FormattingEnabled = True
        Me.cbSchema.Items.AddRange(New Object() {"(není uvedeno)", "FIO Banka (API)"})
        Me.cbSchema.Location = New System.Drawing.Point(71, 20)
        Me.cbSchema.Name = "cbSchema"
        Me.cbSchema.Size = New System.Drawing.Size(152, 21)
        Me.cbSchema.TabIndex = 0
        '
        'IbanTextBox
        '
        Me.IbanTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IbanTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "IBAN", True))
        Me.IbanTextBox.Location = New System.Drawing.Point(83, 71)
        Me.IbanTextBox.MaxLength = 34
        Me.IbanTextBox.Name = "IbanTextBox"
        Me.IbanTextBox.Size = New System.Drawing.Size(158, 20)
        Me.IbanTextBox.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(42, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "IBAN:"
        '
        'BankAccountForm
        '
        Me.ClientSize = New System.Drawing.Size(253, 192)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.IbanTextBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtBank)
        Me.Controls.Add(Me.txtAccount)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.DataSource = GetType(Ralvaro.Model.BankAccount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "BankAccountForm"
        Me.Text = "Bankovní účet"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Help, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblFioToken As System.Windows.Forms.Label
    Friend WithEvents txtFioToken As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbSchema As System.Windows.Forms.ComboBox
    Friend WithEvents Help As PictureBox
    Private WithEvents txtName As TextBox
    Private WithEvents IbanTextBox As TextBox
    Private WithEvents Label4 As Label
    Private WithEvents Label1 As Label
    Private WithEvents Label2 As Label
    Private WithEvents txtAccount As TextBox
    Private WithEvents txtBank As TextBox
    Private WithEvents GroupBox1 As GroupBox
End Class
End Namespace
