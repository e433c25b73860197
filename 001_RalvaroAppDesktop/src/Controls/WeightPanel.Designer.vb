Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WeightPanel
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UnitComboBox = New System.Windows.Forms.ComboBox()
        Me.ValueTextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.SuspendLayout()
        '
        'UnitComboBox
        '
        Me.UnitComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UnitComboBox.FormattingEnabled = True
        Me.UnitComboBox.Items.AddRange(New Object() {"g", "kg"})
        Me.UnitComboBox.Location = New System.Drawing.Point(201, 0)
        Me.UnitComboBox.Margin = New System.Windows.Forms.Padding(0)
        Me.UnitComboBox.Name = "UnitComboBox"
        Me.UnitComboBox.Size = New System.Drawing.Size(55, 21)
        Me.UnitComboBox.TabIndex = 1
        '
        'ValueTextBox
        '
        Me.ValueTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ValueTextBox.Decimals = 2
        Me.ValueTextBox.Location = New System.Drawing.Point(0, 0)
        Me.ValueTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.ValueTextBox.Name = "ValueTextBox"
        Me.ValueTextBox.Size = New System.Drawing.Size(201, 20)
        Me.ValueTextBox.TabIndex = 0
        Me.ValueTextBox.Text = "0,00"
        Me.ValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ValueTextBox.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'WeightPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ValueTextBox)
        Me.Controls.Add(Me.UnitComboBox)
        Me.MaximumSize = New System.Drawing.Size(256, 21)
        Me.MinimumSize = New System.Drawing.Size(96, 21)
        Me.Name = "WeightPanel"
        Me.Size = New System.Drawing.Size(256, 21)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents UnitComboBox As System.Windows.Forms.ComboBox
    Private WithEvents ValueTextBox As Ralvaro.App.Desktop.Controls.DecimalTextBox

End Class
End Namespace
