Namespace Forms.Setting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CountryPanel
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
        Me.CountryListBox = New System.Windows.Forms.CheckedListBox()
        Me.SuspendLayout()
        '
        'CountryListBox
        '
        Me.CountryListBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CountryListBox.CheckOnClick = True
        Me.CountryListBox.FormattingEnabled = True
        Me.CountryListBox.Location = New System.Drawing.Point(3, 3)
        Me.CountryListBox.Name = "CountryListBox"
        Me.CountryListBox.Size = New System.Drawing.Size(394, 274)
        Me.CountryListBox.TabIndex = 0
        '
        'CountryPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.CountryListBox)
        Me.Name = "CountryPanel"
        Me.Size = New System.Drawing.Size(400, 280)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents CountryListBox As System.Windows.Forms.CheckedListBox
End Class
End Namespace
