Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParameterForm
	Inherits System.Windows.Forms.Form

	'Form reemplaza a Dispose para limpiar la lista de componentes.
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

	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer

	'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
	'Se puede modificar usando el Diseñador de Windows Forms.  
	'No lo modifique con el editor de código.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
		Me.Grid = New Ralvaro.App.Desktop.Controls.ParameterView()
		Me.toolMain = New System.Windows.Forms.ToolStrip()
		Me.tsbOK = New System.Windows.Forms.ToolStripButton()
		Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripContainer1.ContentPanel.SuspendLayout()
		Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
		Me.ToolStripContainer1.SuspendLayout()
		Me.toolMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'ToolStripContainer1
		'
		Me.ToolStripContainer1.BottomToolStripPanelVisible = False
		'
		'ToolStripContainer1.ContentPanel
		'
		Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Grid)
		Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(278, 137)
		Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ToolStripContainer1.LeftToolStripPanelVisible = False
		Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ToolStripContainer1.Name = "ToolStripContainer1"
		Me.ToolStripContainer1.RightToolStripPanelVisible = False
		Me.ToolStripContainer1.Size = New System.Drawing.Size(278, 162)
		Me.ToolStripContainer1.TabIndex = 3
		Me.ToolStripContainer1.Text = "ToolStripContainer1"
		'
		'ToolStripContainer1.TopToolStripPanel
		'
		Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolMain)
		'
		'Grid
		'
		Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Grid.Items = Nothing
		Me.Grid.Location = New System.Drawing.Point(12, 3)
		Me.Grid.Name = "Grid"
		Me.Grid.Size = New System.Drawing.Size(254, 131)
		Me.Grid.TabIndex = 0
		'
		'toolMain
		'
		Me.toolMain.Dock = System.Windows.Forms.DockStyle.None
		Me.toolMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
		Me.toolMain.Location = New System.Drawing.Point(3, 0)
		Me.toolMain.Name = "toolMain"
		Me.toolMain.Size = New System.Drawing.Size(143, 25)
		Me.toolMain.TabIndex = 67
		Me.toolMain.Text = "ToolStrip1"
		'
		'tsbOK
		'
		Me.tsbOK.Image = My.Resources.Resources.ok_16
		Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbOK.Name = "tsbOK"
		Me.tsbOK.Size = New System.Drawing.Size(43, 22)
		Me.tsbOK.Text = "OK"
		'
		'tsbCancel
		'
		Me.tsbCancel.Image = My.Resources.Resources.cancel_16
		Me.tsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbCancel.Name = "tsbCancel"
		Me.tsbCancel.Size = New System.Drawing.Size(57, 22)
		Me.tsbCancel.Text = "Zrušit"
		'
		'ParameterForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(278, 162)
		Me.Controls.Add(Me.ToolStripContainer1)
		Me.KeyPreview = True
		Me.MinimumSize = New System.Drawing.Size(200, 200)
		Me.Name = "ParameterForm"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "ParameterForm"
		Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
		Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
		Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
		Me.ToolStripContainer1.ResumeLayout(False)
		Me.ToolStripContainer1.PerformLayout()
		Me.toolMain.ResumeLayout(False)
		Me.toolMain.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Private WithEvents Grid As Ralvaro.App.Desktop.Controls.ParameterView
	Private WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
	Private WithEvents toolMain As System.Windows.Forms.ToolStrip
	Private WithEvents tsbOK As System.Windows.Forms.ToolStripButton
	Private WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
End Class
End Namespace
