Namespace Forms.Servis
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CustomerStatusForm
    Inherits BindingForm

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
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.toolMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.cbFinal = New System.Windows.Forms.CheckBox()
        Me.cmdColorChoose = New System.Windows.Forms.Button()
        Me.pColor = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.toolMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Model.ServisCustomerStatus)
        '
        'txtName
        '
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BindingSource, "Value", True))
        Me.txtName.Location = New System.Drawing.Point(59, 27)
        Me.txtName.MaxLength = 10
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(132, 20)
        Me.txtName.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Název:"
        '
        'toolMain
        '
        Me.toolMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.toolMain.Location = New System.Drawing.Point(0, 0)
        Me.toolMain.Name = "toolMain"
        Me.toolMain.Size = New System.Drawing.Size(203, 25)
        Me.toolMain.TabIndex = 8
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
        'cbFinal
        '
        Me.cbFinal.AutoSize = True
        Me.cbFinal.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource, "Final", True))
        Me.cbFinal.Location = New System.Drawing.Point(17, 53)
        Me.cbFinal.Name = "cbFinal"
        Me.cbFinal.Size = New System.Drawing.Size(132, 17)
        Me.cbFinal.TabIndex = 9
        Me.cbFinal.Text = "Tento stav je koncový"
        Me.ToolTip.SetToolTip(Me.cbFinal, "Předpokládá se, že s objednávkou se nebude již dále pracovat. Koncové stavy jsou " &
                "typicky ""Vyřízena"" nebo ""Stornována""")
        Me.cbFinal.UseVisualStyleBackColor = True
        '
        'cmdColorChoose
        '
        Me.cmdColorChoose.Location = New System.Drawing.Point(82, 76)
        Me.cmdColorChoose.Name = "cmdColorChoose"
        Me.cmdColorChoose.Size = New System.Drawing.Size(109, 23)
        Me.cmdColorChoose.TabIndex = 10
        Me.cmdColorChoose.Text = "Vybrat"
        Me.cmdColorChoose.UseVisualStyleBackColor = True
        '
        'pColor
        '
        Me.pColor.BackColor = System.Drawing.Color.Black
        Me.pColor.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", Me.BindingSource, "ColorRgb", True))
        Me.pColor.Location = New System.Drawing.Point(61, 81)
        Me.pColor.Name = "pColor"
        Me.pColor.Size = New System.Drawing.Size(14, 14)
        Me.pColor.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Barva:"
        '
        'frmServisCustomerStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(203, 113)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pColor)
        Me.Controls.Add(Me.cmdColorChoose)
        Me.Controls.Add(Me.cbFinal)
        Me.Controls.Add(Me.toolMain)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label1)
        Me.DataSource = GetType(Ralvaro.Model.ServisCustomerStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmServisCustomerStatus"
        Me.Text = "Stav reklamace"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.toolMain.ResumeLayout(False)
        Me.toolMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtName As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents toolMain As ToolStrip
    Friend WithEvents tsbOK As ToolStripButton
    Friend WithEvents tsbCancel As ToolStripButton
    Friend WithEvents cbFinal As CheckBox
    Friend WithEvents cmdColorChoose As Button
    Friend WithEvents pColor As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents ToolTip As ToolTip
End Class
End Namespace
