Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriceControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button = New System.Windows.Forms.Button()
        Me.PriceTextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.VatControl = New Ralvaro.App.Desktop.Controls.VatControl()
        Me.SuspendLayout()
        '
        'Button
        '
        Me.Button.Enabled = False
        Me.Button.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button.Location = New System.Drawing.Point(99, 1)
        Me.Button.Margin = New System.Windows.Forms.Padding(0)
        Me.Button.Name = "Button"
        Me.Button.Size = New System.Drawing.Size(35, 20)
        Me.Button.TabIndex = 1016
        Me.Button.Text = "CZK"
        Me.Button.UseVisualStyleBackColor = True
        '
        'PriceTextBox
        '
        Me.PriceTextBox.Decimals = 2
        Me.PriceTextBox.Location = New System.Drawing.Point(0, 1)
        Me.PriceTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.PriceTextBox.Name = "PriceTextBox"
        Me.PriceTextBox.Size = New System.Drawing.Size(93, 20)
        Me.PriceTextBox.TabIndex = 1013
        Me.PriceTextBox.Text = "0,00"
        Me.PriceTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PriceTextBox.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'VatControl
        '
        Me.VatControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VatControl.Location = New System.Drawing.Point(140, 0)
        Me.VatControl.Margin = New System.Windows.Forms.Padding(0)
        Me.VatControl.MaximumSize = New System.Drawing.Size(300, 21)
        Me.VatControl.MinimumSize = New System.Drawing.Size(100, 21)
        Me.VatControl.Name = "VatControl"
        Me.VatControl.Size = New System.Drawing.Size(110, 21)
        Me.VatControl.TabIndex = 1017
        '
        'PriceControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.VatControl)
        Me.Controls.Add(Me.Button)
        Me.Controls.Add(Me.PriceTextBox)
        Me.MaximumSize = New System.Drawing.Size(300, 21)
        Me.MinimumSize = New System.Drawing.Size(250, 21)
        Me.Name = "PriceControl"
        Me.Size = New System.Drawing.Size(250, 21)
        Me.ResumeLayout(False)
        Me.PerformLayout

    End Sub

    Private WithEvents Button As Button
    Private WithEvents PriceTextBox As DecimalTextBox
    Private WithEvents VatControl As VatControl
End Class
End Namespace
