Namespace Forms.Payment
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class InvoiceGroupBox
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
        Me.gbOrder = New System.Windows.Forms.GroupBox()
        Me.PriceLabel = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.AmountToPayLabel = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.NumberLabel = New System.Windows.Forms.Label()
        Me.gbOrder.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbOrder
        '
        Me.gbOrder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbOrder.Controls.Add(Me.PriceLabel)
        Me.gbOrder.Controls.Add(Me.Label18)
        Me.gbOrder.Controls.Add(Me.AmountToPayLabel)
        Me.gbOrder.Controls.Add(Me.Label19)
        Me.gbOrder.Controls.Add(Me.TitleLabel)
        Me.gbOrder.Controls.Add(Me.NameLabel)
        Me.gbOrder.Controls.Add(Me.Label23)
        Me.gbOrder.Controls.Add(Me.Label26)
        Me.gbOrder.Controls.Add(Me.Label28)
        Me.gbOrder.Controls.Add(Me.NumberLabel)
        Me.gbOrder.Location = New System.Drawing.Point(0, 0)
        Me.gbOrder.Margin = New System.Windows.Forms.Padding(0)
        Me.gbOrder.Name = "gbOrder"
        Me.gbOrder.Size = New System.Drawing.Size(229, 114)
        Me.gbOrder.TabIndex = 117
        Me.gbOrder.TabStop = False
        Me.gbOrder.Text = "Faktura"
        '
        'PriceLabel
        '
        Me.PriceLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PriceLabel.Location = New System.Drawing.Point(108, 72)
        Me.PriceLabel.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.PriceLabel.Name = "PriceLabel"
        Me.PriceLabel.Size = New System.Drawing.Size(113, 13)
        Me.PriceLabel.TabIndex = 29
        Me.PriceLabel.Text = "PriceLabel"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(31, 89)
        Me.Label18.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 13)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "Zbývá uhradit:"
        Me.Label18.Visible = False
        '
        'AmountToPayLabel
        '
        Me.AmountToPayLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AmountToPayLabel.Location = New System.Drawing.Point(108, 89)
        Me.AmountToPayLabel.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.AmountToPayLabel.Name = "AmountToPayLabel"
        Me.AmountToPayLabel.Size = New System.Drawing.Size(113, 13)
        Me.AmountToPayLabel.TabIndex = 27
        Me.AmountToPayLabel.Text = "AmountToPayLabel"
        Me.AmountToPayLabel.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(36, 72)
        Me.Label19.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 13)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "Cena faktury:"
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleLabel.Location = New System.Drawing.Point(108, 38)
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
        Me.NameLabel.Location = New System.Drawing.Point(108, 55)
        Me.NameLabel.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(113, 13)
        Me.NameLabel.TabIndex = 22
        Me.NameLabel.Text = "NameLabel"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(12, 55)
        Me.Label23.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(94, 13)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "Jméno zákazníka:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(7, 38)
        Me.Label26.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(99, 13)
        Me.Label26.TabIndex = 19
        Me.Label26.Text = "Fakturované zboží:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(37, 21)
        Me.Label28.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(69, 13)
        Me.Label28.TabIndex = 16
        Me.Label28.Text = "Číslo faktury:"
        '
        'NumberLabel
        '
        Me.NumberLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumberLabel.Location = New System.Drawing.Point(108, 21)
        Me.NumberLabel.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.NumberLabel.Name = "NumberLabel"
        Me.NumberLabel.Size = New System.Drawing.Size(113, 13)
        Me.NumberLabel.TabIndex = 17
        Me.NumberLabel.Text = "NumberLabel"
        '
        'InvoiceGroupBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbOrder)
        Me.Name = "InvoiceGroupBox"
        Me.Size = New System.Drawing.Size(229, 114)
        Me.gbOrder.ResumeLayout(False)
        Me.gbOrder.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents gbOrder As System.Windows.Forms.GroupBox
    Private WithEvents PriceLabel As System.Windows.Forms.Label
    Private WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents AmountToPayLabel As System.Windows.Forms.Label
    Private WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents TitleLabel As System.Windows.Forms.Label
    Private WithEvents NameLabel As System.Windows.Forms.Label
    Private WithEvents Label23 As System.Windows.Forms.Label
    Private WithEvents Label26 As System.Windows.Forms.Label
    Private WithEvents Label28 As System.Windows.Forms.Label
    Private WithEvents NumberLabel As System.Windows.Forms.Label
End Class
End Namespace
