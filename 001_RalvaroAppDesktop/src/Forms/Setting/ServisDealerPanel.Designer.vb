Namespace Forms.Setting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ServisDealerPanel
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
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.StatusListControl = New Ralvaro.App.Desktop.Forms.Setting.Servis.Dealer.StatusListControl()
        Me.GroupBox14.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox14
        '
        Me.GroupBox14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox14.Controls.Add(Me.StatusListControl)
        Me.GroupBox14.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox14.Margin = New System.Windows.Forms.Padding(8)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(384, 147)
        Me.GroupBox14.TabIndex = 19
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Stavy"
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
        'ServisDealerPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(400, 165)
        Me.Controls.Add(Me.GroupBox14)
        Me.Name = "ServisDealerPanel"
        Me.Size = New System.Drawing.Size(400, 165)
        Me.GroupBox14.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox14 As GroupBox
    Friend WithEvents StatusListControl As Servis.Dealer.StatusListControl
End Class
End Namespace
