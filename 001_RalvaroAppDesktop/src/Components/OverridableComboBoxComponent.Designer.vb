Namespace Components
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OverridableComboBoxComponent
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
        Me.ComboBox = New Controls.ExtendedComboBox()
        Me.OverrideButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ComboBox
        '
        Me.ComboBox.AllowNothing = True
        Me.ComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox.FormattingEnabled = True
        Me.ComboBox.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox.Name = "ComboBox"
        Me.ComboBox.Size = New System.Drawing.Size(123, 21)
        Me.ComboBox.TabIndex = 0
        '
        'OverrideButton
        '
        Me.OverrideButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OverrideButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.OverrideButton.Location = New System.Drawing.Point(129, 0)
        Me.OverrideButton.Name = "OverrideButton"
        Me.OverrideButton.Size = New System.Drawing.Size(21, 21)
        Me.OverrideButton.TabIndex = 1
        Me.OverrideButton.UseVisualStyleBackColor = True
        '
        'OverridableComboBoxComponent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.OverrideButton)
        Me.Controls.Add(Me.ComboBox)
        Me.MaximumSize = New System.Drawing.Size(512, 21)
        Me.MinimumSize = New System.Drawing.Size(128, 21)
        Me.Name = "OverridableComboBoxComponent"
        Me.Size = New System.Drawing.Size(150, 21)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents ComboBox As Controls.ExtendedComboBox
    Private WithEvents OverrideButton As System.Windows.Forms.Button

End Class
End Namespace
