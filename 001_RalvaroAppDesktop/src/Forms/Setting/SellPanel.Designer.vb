Namespace Forms.Setting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SellPanel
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
        Me.StatusListControl = New Ralvaro.App.Desktop.Forms.Setting.Order.StatusListControl()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PaymentListControl = New Ralvaro.App.Desktop.Forms.Setting.Order.PaymentListControl()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbOrderCompletePrePay = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbOrderCompletePostpay = New System.Windows.Forms.ComboBox()
        Me.ckbCompleteParcel = New System.Windows.Forms.CheckBox()
        Me.ckbCompleteSendMail = New System.Windows.Forms.CheckBox()
        Me.cbOrderCompleteTemplateEmail = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.StatusListControl)
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Size = New System.Drawing.Size(384, 147)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Stavy objednávek"
        Me.GroupBox1.Name = "GroupBox1"
        '
        'StatusListControl
        '
        Me.StatusListControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusListControl.Location = New System.Drawing.Point(6, 19)
        Me.StatusListControl.Size = New System.Drawing.Size(372, 122)
        Me.StatusListControl.TabIndex = 0
        Me.StatusListControl.Name = "StatusListControl"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PaymentListControl)
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 163)
        Me.GroupBox2.Size = New System.Drawing.Size(384, 120)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Způsoby platby"
        Me.GroupBox2.Name = "GroupBox2"
        '
        'PaymentListControl
        '
        Me.PaymentListControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PaymentListControl.Location = New System.Drawing.Point(6, 19)
        Me.PaymentListControl.Size = New System.Drawing.Size(372, 95)
        Me.PaymentListControl.TabIndex = 0
        Me.PaymentListControl.Name = "PaymentListControl"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbOrderCompleteTemplateEmail)
        Me.GroupBox3.Controls.Add(Me.ckbCompleteSendMail)
        Me.GroupBox3.Controls.Add(Me.ckbCompleteParcel)
        Me.GroupBox3.Controls.Add(Me.cbOrderCompletePostpay)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.cbOrderCompletePrePay)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 291)
        Me.GroupBox3.Size = New System.Drawing.Size(384, 124)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Funkce ""Vyřídit"""
        Me.GroupBox3.Name = "GroupBox3"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Předem placené objednávky označit jako:"
        Me.Label1.Name = "Label1"
        '
        'cbOrderCompletePrePay
        '
        Me.cbOrderCompletePrePay.DisplayMember = "Value"
        Me.cbOrderCompletePrePay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOrderCompletePrePay.Location = New System.Drawing.Point(240, 19)
        Me.cbOrderCompletePrePay.Size = New System.Drawing.Size(138, 21)
        Me.cbOrderCompletePrePay.TabIndex = 1
        Me.cbOrderCompletePrePay.Name = "cbOrderCompletePrePay"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 49)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Objednávky na dobírku označit jako:"
        Me.Label2.Name = "Label2"
        '
        'cbOrderCompletePostpay
        '
        Me.cbOrderCompletePostpay.DisplayMember = "Value"
        Me.cbOrderCompletePostpay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOrderCompletePostpay.Location = New System.Drawing.Point(240, 46)
        Me.cbOrderCompletePostpay.Size = New System.Drawing.Size(138, 21)
        Me.cbOrderCompletePostpay.TabIndex = 3
        Me.cbOrderCompletePostpay.Name = "cbOrderCompletePostpay"
        '
        'ckbCompleteParcel
        '
        Me.ckbCompleteParcel.AutoSize = True
        Me.ckbCompleteParcel.Location = New System.Drawing.Point(15, 74)
        Me.ckbCompleteParcel.TabIndex = 4
        Me.ckbCompleteParcel.Text = "Zásilky objednávky označit k odeslání"
        Me.ckbCompleteParcel.UseVisualStyleBackColor = True
        Me.ckbCompleteParcel.Name = "ckbCompleteParcel"
        '
        'ckbCompleteSendMail
        '
        Me.ckbCompleteSendMail.AutoSize = True
        Me.ckbCompleteSendMail.Location = New System.Drawing.Point(15, 97)
        Me.ckbCompleteSendMail.TabIndex = 5
        Me.ckbCompleteSendMail.Text = "Odeslat email:"
        Me.ckbCompleteSendMail.UseVisualStyleBackColor = True
        Me.ckbCompleteSendMail.Name = "ckbCompleteSendMail"
        '
        'cbOrderCompleteTemplateEmail
        '
        Me.cbOrderCompleteTemplateEmail.DisplayMember = "Title"
        Me.cbOrderCompleteTemplateEmail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOrderCompleteTemplateEmail.Location = New System.Drawing.Point(240, 95)
        Me.cbOrderCompleteTemplateEmail.Size = New System.Drawing.Size(138, 21)
        Me.cbOrderCompleteTemplateEmail.TabIndex = 6
        Me.cbOrderCompleteTemplateEmail.Enabled = False
        Me.cbOrderCompleteTemplateEmail.Name = "cbOrderCompleteTemplateEmail"
        '
        'SellPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(400, 425)
        Me.Size = New System.Drawing.Size(400, 425)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "SellPanel"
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
    Friend WithEvents StatusListControl As Ralvaro.App.Desktop.Forms.Setting.Order.StatusListControl
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PaymentListControl As Ralvaro.App.Desktop.Forms.Setting.Order.PaymentListControl
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbOrderCompletePrePay As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbOrderCompletePostpay As System.Windows.Forms.ComboBox
    Friend WithEvents ckbCompleteParcel As System.Windows.Forms.CheckBox
    Friend WithEvents ckbCompleteSendMail As System.Windows.Forms.CheckBox
    Friend WithEvents cbOrderCompleteTemplateEmail As System.Windows.Forms.ComboBox
End Class
End Namespace
