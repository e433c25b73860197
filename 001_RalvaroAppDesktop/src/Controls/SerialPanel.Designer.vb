Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SerialPanel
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
        Me.components = New System.ComponentModel.Container()
        Me.SerialToolStrip = New System.Windows.Forms.ToolStrip()
        Me.AddButton = New System.Windows.Forms.ToolStripButton()
        Me.RemoveButton = New System.Windows.Forms.ToolStripButton()
        Me.SerialBGV = New Ralvaro.App.Desktop.BasicGridView(Me.components)
        Me.SerialToolStrip.SuspendLayout()
        CType(Me.SerialBGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SerialToolStrip
        '
        Me.SerialToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.SerialToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddButton, Me.RemoveButton})
        Me.SerialToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.SerialToolStrip.Name = "SerialToolStrip"
        Me.SerialToolStrip.Size = New System.Drawing.Size(300, 25)
        Me.SerialToolStrip.TabIndex = 0
        '
        'AddButton
        '
        Me.AddButton.Image = My.Resources.Resources.add_16x16
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(115, 22)
        Me.AddButton.Text = "Přidat sériové číslo"
        '
        'RemoveButton
        '
        Me.RemoveButton.Image = My.Resources.Resources.remove_16x16
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Size = New System.Drawing.Size(70, 22)
        Me.RemoveButton.Text = "Odebrat"
        '
        'SerialBGV
        '
        Me.SerialBGV.AllowUserToAddRows = False
        Me.SerialBGV.AllowUserToDeleteRows = False
        Me.SerialBGV.AllowUserToResizeRows = False
        Me.SerialBGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SerialBGV.Location = New System.Drawing.Point(0, 25)
        Me.SerialBGV.MultiSelect = False
        Me.SerialBGV.Name = "SerialBGV"
        Me.SerialBGV.ReadOnly = True
        Me.SerialBGV.RowHeadersWidth = 30
        Me.SerialBGV.RowTemplate.Height = 18
        Me.SerialBGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SerialBGV.Size = New System.Drawing.Size(300, 75)
        Me.SerialBGV.TabIndex = 1
        '
        'SerialPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SerialBGV)
        Me.Controls.Add(Me.SerialToolStrip)
        Me.Name = "SerialPanel"
        Me.Size = New System.Drawing.Size(300, 100)
        Me.SerialToolStrip.ResumeLayout(False)
        Me.SerialToolStrip.PerformLayout()
        CType(Me.SerialBGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SerialToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents AddButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SerialBGV As Ralvaro.App.Desktop.BasicGridView
End Class
End Namespace
