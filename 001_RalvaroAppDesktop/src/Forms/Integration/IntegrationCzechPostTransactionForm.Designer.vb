Namespace Forms.Integration
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class IntegrationCzechPostTransactionForm
    Inherits System.Windows.Forms.Form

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
		Me.TransmissionDatePicker = New System.Windows.Forms.DateTimePicker()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.tsMain = New System.Windows.Forms.ToolStrip()
		Me.tsbOK = New System.Windows.Forms.ToolStripButton()
		Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
		Me.DayLabel = New System.Windows.Forms.Label()
		Me.TransmissionEndCheckBox = New System.Windows.Forms.CheckBox()
		Me.tsMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'TransmissionDatePicker
		'
		Me.TransmissionDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.TransmissionDatePicker.Location = New System.Drawing.Point(15, 47)
		Me.TransmissionDatePicker.Name = "TransmissionDatePicker"
		Me.TransmissionDatePicker.Size = New System.Drawing.Size(97, 20)
		Me.TransmissionDatePicker.TabIndex = 0
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(12, 31)
		Me.Label1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(149, 13)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Předpokládané datum podání"
		'
		'tsMain
		'
		Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.cmdCancel})
		Me.tsMain.Location = New System.Drawing.Point(0, 0)
		Me.tsMain.Name = "tsMain"
		Me.tsMain.Size = New System.Drawing.Size(172, 25)
		Me.tsMain.TabIndex = 2
		Me.tsMain.Text = "ToolStrip1"
		'
		'tsbOK
		'
		Me.tsbOK.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.ok_16
		Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbOK.Name = "tsbOK"
		Me.tsbOK.Size = New System.Drawing.Size(43, 22)
		Me.tsbOK.Text = "OK"
		'
		'cmdCancel
		'
		Me.cmdCancel.Image = Global.Ralvaro.App.Desktop.My.Resources.Resources.cancel_16
		Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(57, 22)
		Me.cmdCancel.Text = "Zrušit"
		'
		'DayLabel
		'
		Me.DayLabel.AutoSize = True
		Me.DayLabel.Location = New System.Drawing.Point(118, 50)
		Me.DayLabel.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
		Me.DayLabel.Name = "DayLabel"
		Me.DayLabel.Size = New System.Drawing.Size(36, 13)
		Me.DayLabel.TabIndex = 3
		Me.DayLabel.Text = "(dnes)"
		'
		'TransmissionEndCheckBox
		'
		Me.TransmissionEndCheckBox.AutoSize = True
		Me.TransmissionEndCheckBox.Enabled = False
		Me.TransmissionEndCheckBox.Location = New System.Drawing.Point(15, 74)
		Me.TransmissionEndCheckBox.Name = "TransmissionEndCheckBox"
		Me.TransmissionEndCheckBox.Size = New System.Drawing.Size(99, 17)
		Me.TransmissionEndCheckBox.TabIndex = 4
		Me.TransmissionEndCheckBox.Text = "Uzavřít podání"
		Me.TransmissionEndCheckBox.UseVisualStyleBackColor = True
		'
		'IntegrationCzechPostTransactionForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(172, 103)
		Me.Controls.Add(Me.TransmissionEndCheckBox)
		Me.Controls.Add(Me.DayLabel)
		Me.Controls.Add(Me.tsMain)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.TransmissionDatePicker)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "IntegrationCzechPostTransactionForm"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Podání Online"
		Me.tsMain.ResumeLayout(False)
		Me.tsMain.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Private WithEvents Label1 As Label
    Friend WithEvents tsbOK As ToolStripButton
    Friend WithEvents cmdCancel As ToolStripButton
    Private WithEvents DayLabel As Label
    Private WithEvents TransmissionDatePicker As DateTimePicker
    Private WithEvents tsMain As ToolStrip
    Private WithEvents TransmissionEndCheckBox As CheckBox
End Class
End Namespace
