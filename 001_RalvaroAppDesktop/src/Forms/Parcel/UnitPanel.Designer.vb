Namespace Forms.Parcel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitPanel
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
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WeightPanel = New Ralvaro.App.Desktop.Controls.WeightPanel()
        Me.SizePanel = New Ralvaro.App.Desktop.Controls.SizePanel()
        Me.SuspendLayout()
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(14, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 13)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "Hmotnost"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(40, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 13)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "Kód"
        '
        'CodeTextBox
        '
        Me.CodeTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodeTextBox.Location = New System.Drawing.Point(72, 3)
        Me.CodeTextBox.MaxLength = 50
        Me.CodeTextBox.Name = "CodeTextBox"
        Me.CodeTextBox.Size = New System.Drawing.Size(182, 20)
        Me.CodeTextBox.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "Rozměry"
        '
        'WeightPanel
        '
        Me.WeightPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WeightPanel.Location = New System.Drawing.Point(72, 24)
        Me.WeightPanel.MaximumSize = New System.Drawing.Size(256, 21)
        Me.WeightPanel.MinimumSize = New System.Drawing.Size(128, 21)
        Me.WeightPanel.Name = "WeightPanel"
        Me.WeightPanel.Size = New System.Drawing.Size(182, 21)
        Me.WeightPanel.TabIndex = 4
        '
        'SizePanel
        '
        Me.SizePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SizePanel.Location = New System.Drawing.Point(72, 45)
        Me.SizePanel.MaximumSize = New System.Drawing.Size(256, 21)
        Me.SizePanel.MinimumSize = New System.Drawing.Size(128, 21)
        Me.SizePanel.Name = "SizePanel"
        Me.SizePanel.Size = New System.Drawing.Size(182, 21)
        Me.SizePanel.TabIndex = 5
        '
        'UnitPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.WeightPanel)
        Me.Controls.Add(Me.SizePanel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.CodeTextBox)
        Me.Name = "UnitPanel"
        Me.Size = New System.Drawing.Size(257, 69)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SizePanel As Ralvaro.App.Desktop.Controls.SizePanel
    Friend WithEvents WeightPanel As Ralvaro.App.Desktop.Controls.WeightPanel
End Class
End Namespace
