Namespace Forms.Payment
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SellGroupBox
    Inherits System.Windows.Forms.UserControl

    'SellGroupBox overrides dispose to clean up the component list.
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
        Me.gbOrder = New System.Windows.Forms.GroupBox
        Me.PriceLabel = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.LoginLabel = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.NameLabel = New System.Windows.Forms.Label
        Me.VariabLabel = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.IdLabel = New System.Windows.Forms.Label
        Me.gbOrder.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbOrder
        '
        Me.gbOrder.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbOrder.Controls.Add(Me.PriceLabel)
        Me.gbOrder.Controls.Add(Me.Label19)
        Me.gbOrder.Controls.Add(Me.LoginLabel)
        Me.gbOrder.Controls.Add(Me.Label20)
        Me.gbOrder.Controls.Add(Me.TitleLabel)
        Me.gbOrder.Controls.Add(Me.NameLabel)
        Me.gbOrder.Controls.Add(Me.VariabLabel)
        Me.gbOrder.Controls.Add(Me.Label23)
        Me.gbOrder.Controls.Add(Me.Label26)
        Me.gbOrder.Controls.Add(Me.Label27)
        Me.gbOrder.Controls.Add(Me.Label28)
        Me.gbOrder.Controls.Add(Me.IdLabel)
        Me.gbOrder.Location = New System.Drawing.Point(0, 0)
        Me.gbOrder.Margin = New System.Windows.Forms.Padding(0)
        Me.gbOrder.Name = "gbOrder"
        Me.gbOrder.Size = New System.Drawing.Size(229, 154)
        Me.gbOrder.TabIndex = 117
        Me.gbOrder.TabStop = False
        Me.gbOrder.Text = "Objednávka"
        '
        'PriceLabel
        '
        Me.PriceLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PriceLabel.Location = New System.Drawing.Point(106, 106)
        Me.PriceLabel.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.PriceLabel.Name = "PriceLabel"
        Me.PriceLabel.Size = New System.Drawing.Size(113, 13)
        Me.PriceLabel.TabIndex = 29
        Me.PriceLabel.Text = "PriceLabel"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(11, 106)
        Me.Label19.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(93, 13)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "Cena objednávky:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LoginLabel
        '
        Me.LoginLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LoginLabel.Location = New System.Drawing.Point(106, 72)
        Me.LoginLabel.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.LoginLabel.Name = "LoginLabel"
        Me.LoginLabel.Size = New System.Drawing.Size(113, 13)
        Me.LoginLabel.TabIndex = 25
        Me.LoginLabel.Text = "LoginLabel"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(15, 72)
        Me.Label20.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(89, 13)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "Login zákazníka:"
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleLabel.Location = New System.Drawing.Point(106, 38)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(113, 13)
        Me.TitleLabel.TabIndex = 23
        Me.TitleLabel.Text = "TitleLabel"
        '
        'NameLabel
        '
        Me.NameLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NameLabel.Location = New System.Drawing.Point(106, 55)
        Me.NameLabel.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(113, 13)
        Me.NameLabel.TabIndex = 22
        Me.NameLabel.Text = "NameLabel"
        '
        'VariabLabel
        '
        Me.VariabLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VariabLabel.Location = New System.Drawing.Point(106, 89)
        Me.VariabLabel.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.VariabLabel.Name = "VariabLabel"
        Me.VariabLabel.Size = New System.Drawing.Size(113, 13)
        Me.VariabLabel.TabIndex = 21
        Me.VariabLabel.Text = "VariabLabel"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 55)
        Me.Label23.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(94, 13)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "Jméno zákazníka:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(13, 38)
        Me.Label26.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(91, 13)
        Me.Label26.TabIndex = 19
        Me.Label26.Text = "Objednané zboží:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(15, 89)
        Me.Label27.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(89, 13)
        Me.Label27.TabIndex = 18
        Me.Label27.Text = "Variabilní symbol:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(25, 21)
        Me.Label28.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(79, 13)
        Me.Label28.TabIndex = 16
        Me.Label28.Text = "ID objednávky:"
        '
        'IdLabel
        '
        Me.IdLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IdLabel.Location = New System.Drawing.Point(106, 21)
        Me.IdLabel.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.IdLabel.Name = "IdLabel"
        Me.IdLabel.Size = New System.Drawing.Size(113, 13)
        Me.IdLabel.TabIndex = 17
        Me.IdLabel.Text = "IdLabel"
        '
        'SellGroupBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbOrder)
        Me.Name = "SellGroupBox"
        Me.Size = New System.Drawing.Size(229, 154)
        Me.gbOrder.ResumeLayout(False)
        Me.gbOrder.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents gbOrder As System.Windows.Forms.GroupBox
    Private WithEvents PriceLabel As System.Windows.Forms.Label
    Private WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents LoginLabel As System.Windows.Forms.Label
    Private WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents TitleLabel As System.Windows.Forms.Label
    Private WithEvents NameLabel As System.Windows.Forms.Label
    Private WithEvents VariabLabel As System.Windows.Forms.Label
    Private WithEvents Label23 As System.Windows.Forms.Label
    Private WithEvents Label26 As System.Windows.Forms.Label
    Private WithEvents Label27 As System.Windows.Forms.Label
    Private WithEvents Label28 As System.Windows.Forms.Label
    Private WithEvents IdLabel As System.Windows.Forms.Label

End Class
End Namespace
