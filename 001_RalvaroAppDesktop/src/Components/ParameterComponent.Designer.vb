Namespace Components

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class ParameterComponent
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
            Me.ParameterTablePanel = New System.Windows.Forms.TableLayoutPanel()
            Me.SuspendLayout()
            '
            'ParameterTablePanel
            '
            Me.ParameterTablePanel.AutoScroll = True
            Me.ParameterTablePanel.ColumnCount = 2
            Me.ParameterTablePanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            Me.ParameterTablePanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
            Me.ParameterTablePanel.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ParameterTablePanel.Location = New System.Drawing.Point(0, 0)
            Me.ParameterTablePanel.Name = "ParameterTablePanel"
            Me.ParameterTablePanel.RowCount = 1
            Me.ParameterTablePanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
            Me.ParameterTablePanel.Size = New System.Drawing.Size(250, 250)
            Me.ParameterTablePanel.TabIndex = 1
            '
            'ParameterComponent
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(Me.ParameterTablePanel)
            Me.Name = "ParameterComponent"
            Me.Size = New System.Drawing.Size(250, 250)
            Me.ResumeLayout(False)

        End Sub

        Private WithEvents ParameterTablePanel As TableLayoutPanel
    End Class

End Namespace
