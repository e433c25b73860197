<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHistory
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.HistoryBGV = New Ralvaro.App.Desktop.BasicGridView(Me.components)
        CType(Me.HistoryBGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HistoryBGV
        '
        Me.HistoryBGV.AllowUserToAddRows = False
        Me.HistoryBGV.AllowUserToDeleteRows = False
        Me.HistoryBGV.AllowUserToOrderColumns = True
        Me.HistoryBGV.AllowUserToResizeRows = False
        Me.HistoryBGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.HistoryBGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HistoryBGV.Location = New System.Drawing.Point(0, 0)
        Me.HistoryBGV.Name = "HistoryBGV"
        Me.HistoryBGV.ReadOnly = True
        Me.HistoryBGV.RowHeadersWidth = 30
        Me.HistoryBGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.HistoryBGV.RowTemplate.Height = 18
        Me.HistoryBGV.RowTemplate.ReadOnly = True
        Me.HistoryBGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.HistoryBGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.HistoryBGV.Size = New System.Drawing.Size(494, 160)
        Me.HistoryBGV.TabIndex = 0
        Me.HistoryBGV.UseSort = True
        Me.HistoryBGV.ViewName = Nothing
        Me.HistoryBGV.ViewProvider = Nothing
        '
        'frmHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 160)
        Me.Controls.Add(Me.HistoryBGV)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHistory"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Historie"
        CType(Me.HistoryBGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HistoryBGV As Ralvaro.App.Desktop.BasicGridView
End Class
