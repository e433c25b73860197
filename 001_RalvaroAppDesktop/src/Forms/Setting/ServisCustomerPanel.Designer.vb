Namespace Forms.Setting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ServisCustomerPanel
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
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.cbServisCustomerBulkCompleteTemplateEmail = New System.Windows.Forms.ComboBox()
        Me.ckbBulkCompleteSendMail = New System.Windows.Forms.CheckBox()
        Me.cbkServisCustomerCompleteRemovePrints = New System.Windows.Forms.CheckBox()
        Me.cbServisCustomerCompleteTemplateEmail = New System.Windows.Forms.ComboBox()
        Me.ckbCompleteSendMail = New System.Windows.Forms.CheckBox()
        Me.cbServisCustomerCompleteStatus = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.StatusListControl = New Ralvaro.App.Desktop.Forms.Setting.Servis.Customer.StatusListControl()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox16
        '
        Me.GroupBox16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox16.Controls.Add(Me.cbServisCustomerBulkCompleteTemplateEmail)
        Me.GroupBox16.Controls.Add(Me.ckbBulkCompleteSendMail)
        Me.GroupBox16.Controls.Add(Me.cbkServisCustomerCompleteRemovePrints)
        Me.GroupBox16.Controls.Add(Me.cbServisCustomerCompleteTemplateEmail)
        Me.GroupBox16.Controls.Add(Me.ckbCompleteSendMail)
        Me.GroupBox16.Controls.Add(Me.cbServisCustomerCompleteStatus)
        Me.GroupBox16.Controls.Add(Me.Label35)
        Me.GroupBox16.Location = New System.Drawing.Point(8, 171)
        Me.GroupBox16.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(384, 124)
        Me.GroupBox16.TabIndex = 30
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Funkce ""Vyřídit"""
        '
        'cbServisCustomerBulkCompleteTemplateEmail
        '
        Me.cbServisCustomerBulkCompleteTemplateEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbServisCustomerBulkCompleteTemplateEmail.DisplayMember = "Title"
        Me.cbServisCustomerBulkCompleteTemplateEmail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbServisCustomerBulkCompleteTemplateEmail.Enabled = False
        Me.cbServisCustomerBulkCompleteTemplateEmail.FormattingEnabled = True
        Me.cbServisCustomerBulkCompleteTemplateEmail.Location = New System.Drawing.Point(220, 91)
        Me.cbServisCustomerBulkCompleteTemplateEmail.Name = "cbServisCustomerBulkCompleteTemplateEmail"
        Me.cbServisCustomerBulkCompleteTemplateEmail.Size = New System.Drawing.Size(158, 21)
        Me.cbServisCustomerBulkCompleteTemplateEmail.TabIndex = 15
        Me.cbServisCustomerBulkCompleteTemplateEmail.ValueMember = "Id"
        '
        'ckbBulkCompleteSendMail
        '
        Me.ckbBulkCompleteSendMail.AutoSize = True
        Me.ckbBulkCompleteSendMail.Location = New System.Drawing.Point(15, 93)
        Me.ckbBulkCompleteSendMail.Name = "ckbBulkCompleteSendMail"
        Me.ckbBulkCompleteSendMail.Size = New System.Drawing.Size(199, 17)
        Me.ckbBulkCompleteSendMail.TabIndex = 14
        Me.ckbBulkCompleteSendMail.Text = "Odeslat email k hromadné reklamaci:"
        Me.ckbBulkCompleteSendMail.UseVisualStyleBackColor = True
        '
        'cbkServisCustomerCompleteRemovePrints
        '
        Me.cbkServisCustomerCompleteRemovePrints.AutoSize = True
        Me.cbkServisCustomerCompleteRemovePrints.Location = New System.Drawing.Point(15, 47)
        Me.cbkServisCustomerCompleteRemovePrints.Name = "cbkServisCustomerCompleteRemovePrints"
        Me.cbkServisCustomerCompleteRemovePrints.Size = New System.Drawing.Size(202, 17)
        Me.cbkServisCustomerCompleteRemovePrints.TabIndex = 13
        Me.cbkServisCustomerCompleteRemovePrints.Text = "Smazat odpovídající tiskové položky"
        Me.cbkServisCustomerCompleteRemovePrints.UseVisualStyleBackColor = True
        '
        'cbServisCustomerCompleteTemplateEmail
        '
        Me.cbServisCustomerCompleteTemplateEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbServisCustomerCompleteTemplateEmail.DisplayMember = "Title"
        Me.cbServisCustomerCompleteTemplateEmail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbServisCustomerCompleteTemplateEmail.Enabled = False
        Me.cbServisCustomerCompleteTemplateEmail.FormattingEnabled = True
        Me.cbServisCustomerCompleteTemplateEmail.Location = New System.Drawing.Point(220, 68)
        Me.cbServisCustomerCompleteTemplateEmail.Name = "cbServisCustomerCompleteTemplateEmail"
        Me.cbServisCustomerCompleteTemplateEmail.Size = New System.Drawing.Size(158, 21)
        Me.cbServisCustomerCompleteTemplateEmail.TabIndex = 12
        Me.cbServisCustomerCompleteTemplateEmail.ValueMember = "Id"
        '
        'ckbCompleteSendMail
        '
        Me.ckbCompleteSendMail.AutoSize = True
        Me.ckbCompleteSendMail.Location = New System.Drawing.Point(15, 70)
        Me.ckbCompleteSendMail.Name = "ckbCompleteSendMail"
        Me.ckbCompleteSendMail.Size = New System.Drawing.Size(181, 17)
        Me.ckbCompleteSendMail.TabIndex = 4
        Me.ckbCompleteSendMail.Text = "Odeslat email k běžné reklamaci:"
        Me.ckbCompleteSendMail.UseVisualStyleBackColor = True
        '
        'cbServisCustomerCompleteStatus
        '
        Me.cbServisCustomerCompleteStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbServisCustomerCompleteStatus.DisplayMember = "Value"
        Me.cbServisCustomerCompleteStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbServisCustomerCompleteStatus.FormattingEnabled = True
        Me.cbServisCustomerCompleteStatus.Location = New System.Drawing.Point(289, 19)
        Me.cbServisCustomerCompleteStatus.Name = "cbServisCustomerCompleteStatus"
        Me.cbServisCustomerCompleteStatus.Size = New System.Drawing.Size(89, 21)
        Me.cbServisCustomerCompleteStatus.TabIndex = 3
        Me.cbServisCustomerCompleteStatus.ValueMember = "Id"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(12, 22)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(165, 13)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "Vyřízené reklamace označit jako:"
        '
        'GroupBox13
        '
        Me.GroupBox13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox13.Controls.Add(Me.StatusListControl)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox13.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(384, 147)
        Me.GroupBox13.TabIndex = 28
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Stavy"
        '
        'StatusListControl
        '
        Me.StatusListControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusListControl.Location = New System.Drawing.Point(6, 19)
        Me.StatusListControl.Name = "StatusListControl"
        Me.StatusListControl.Size = New System.Drawing.Size(372, 122)
        Me.StatusListControl.TabIndex = 0
        '
        'ServisCustomerPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(400, 300)
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.GroupBox13)
        Me.Name = "ServisCustomerPanel"
        Me.Size = New System.Drawing.Size(400, 300)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox16 As GroupBox
    Friend WithEvents cbServisCustomerBulkCompleteTemplateEmail As ComboBox
    Friend WithEvents ckbBulkCompleteSendMail As CheckBox
    Friend WithEvents cbkServisCustomerCompleteRemovePrints As CheckBox
    Friend WithEvents cbServisCustomerCompleteTemplateEmail As ComboBox
    Friend WithEvents ckbCompleteSendMail As CheckBox
    Friend WithEvents cbServisCustomerCompleteStatus As ComboBox
    Friend WithEvents Label35 As Label
    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents StatusListControl As Servis.Customer.StatusListControl
End Class
End Namespace
