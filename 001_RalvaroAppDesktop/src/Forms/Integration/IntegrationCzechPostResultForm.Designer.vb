Namespace Forms.Integration
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class IntegrationCzechPostResultForm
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
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ResultGridView = New System.Windows.Forms.DataGridView()
        Me.tsMain.SuspendLayout()
        CType(Me.ResultGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(560, 25)
        Me.tsMain.TabIndex = 0
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Text = "OK"
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(12, 32)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.TabIndex = 1
        '
        'ResultGridView
        '
        Me.ResultGridView.AllowUserToAddRows = False
        Me.ResultGridView.AllowUserToDeleteRows = False
        Me.ResultGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ResultGridView.Location = New System.Drawing.Point(12, 54)
        Me.ResultGridView.Name = "ResultGridView"
        Me.ResultGridView.ReadOnly = True
        Me.ResultGridView.RowHeadersVisible = False
        Me.ResultGridView.Size = New System.Drawing.Size(536, 234)
        Me.ResultGridView.TabIndex = 2
        '
        'IntegrationCzechPostResultForm
        '
        Me.ClientSize = New System.Drawing.Size(560, 300)
        Me.Controls.Add(Me.ResultGridView)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.tsMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IntegrationCzechPostResultForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Podání České poště"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        CType(Me.ResultGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ResultGridView As System.Windows.Forms.DataGridView
End Class
End Namespace
