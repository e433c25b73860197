Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParameterView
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
        Me.Table = New System.Windows.Forms.TableLayoutPanel()
        Me.SuspendLayout()
        '
        'Table
        '
        Me.Table.AutoScroll = True
        Me.Table.ColumnCount = 2
        Me.Table.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Table.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Table.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Table.Location = New System.Drawing.Point(0, 0)
        Me.Table.Name = "Table"
        Me.Table.RowCount = 1
        Me.Table.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Table.Size = New System.Drawing.Size(259, 267)
        Me.Table.TabIndex = 0
        '
        'ParameterList
        '
        Me.Controls.Add(Me.Table)
        Me.Name = "ParameterList"
        Me.Size = New System.Drawing.Size(259, 267)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Table As System.Windows.Forms.TableLayoutPanel

End Class
End Namespace
