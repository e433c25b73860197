Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SelectForm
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
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.MainToolBar = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.CountLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LastViewPageButton = New System.Windows.Forms.ToolStripButton()
        Me.NextViewPageButton = New System.Windows.Forms.ToolStripButton()
        Me.ViewPageTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.PreviousViewPageButton = New System.Windows.Forms.ToolStripButton()
        Me.FirstViewPageButton = New System.Windows.Forms.ToolStripButton()
        Me.DataGridControl = New DataGridControl()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.MainToolBar.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.AutoScroll = True
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.DataGridControl)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(684, 313)
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(684, 338)
        Me.ToolStripContainer1.TabIndex = 3
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MainToolBar)
        '
        'MainToolBar
        '
        Me.MainToolBar.Dock = System.Windows.Forms.DockStyle.None
        Me.MainToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.MainToolBar.Location = New System.Drawing.Point(3, 0)
        Me.MainToolBar.Name = "MainToolBar"
        Me.MainToolBar.Size = New System.Drawing.Size(112, 25)
        Me.MainToolBar.TabIndex = 67
        Me.MainToolBar.Text = "ToolStrip1"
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
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CountLabel, Me.LastViewPageButton, Me.NextViewPageButton, Me.ViewPageTextBox, Me.PreviousViewPageButton, Me.FirstViewPageButton})
        Me.StatusStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 338)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(684, 24)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'CountLabel
        '
        Me.CountLabel.Name = "CountLabel"
        Me.CountLabel.Size = New System.Drawing.Size(68, 19)
        Me.CountLabel.Text = "CountLabel"
        '
        'LastViewPageButton
        '
        Me.LastViewPageButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LastViewPageButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LastViewPageButton.Image = My.Resources.Resources.arrow_stop_right
        Me.LastViewPageButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LastViewPageButton.Name = "LastViewPageButton"
        Me.LastViewPageButton.Size = New System.Drawing.Size(23, 22)
        Me.LastViewPageButton.Text = "ToolStripButton1"
        Me.LastViewPageButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NextViewPageButton
        '
        Me.NextViewPageButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.NextViewPageButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NextViewPageButton.Image = My.Resources.Resources.arrow_right
        Me.NextViewPageButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NextViewPageButton.Name = "NextViewPageButton"
        Me.NextViewPageButton.Size = New System.Drawing.Size(23, 22)
        Me.NextViewPageButton.Text = "ToolStripButton1"
        Me.NextViewPageButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ViewPageTextBox
        '
        Me.ViewPageTextBox.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ViewPageTextBox.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.ViewPageTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.ViewPageTextBox.Name = "ViewPageTextBox"
        Me.ViewPageTextBox.Size = New System.Drawing.Size(21, 20)
        Me.ViewPageTextBox.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PreviousViewPageButton
        '
        Me.PreviousViewPageButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.PreviousViewPageButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PreviousViewPageButton.Image = My.Resources.Resources.arrow_left
        Me.PreviousViewPageButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PreviousViewPageButton.Name = "PreviousViewPageButton"
        Me.PreviousViewPageButton.Size = New System.Drawing.Size(23, 22)
        Me.PreviousViewPageButton.Text = "ToolStripButton1"
        Me.PreviousViewPageButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FirstViewPageButton
        '
        Me.FirstViewPageButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.FirstViewPageButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FirstViewPageButton.Image = My.Resources.Resources.arrow_stop_left
        Me.FirstViewPageButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FirstViewPageButton.Name = "FirstViewPageButton"
        Me.FirstViewPageButton.Size = New System.Drawing.Size(23, 22)
        Me.FirstViewPageButton.Text = "ToolStripButton1"
        Me.FirstViewPageButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataGridControl
        '
        Me.DataGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridControl.Location = New System.Drawing.Point(0, 0)
        Me.DataGridControl.Name = "DataGridControl"
        Me.DataGridControl.Size = New System.Drawing.Size(684, 313)
        Me.DataGridControl.TabIndex = 0
        '
        'SelectForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 362)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(100, 100)
        Me.Name = "SelectForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Výběr položky"
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.MainToolBar.ResumeLayout(False)
        Me.MainToolBar.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainToolBar As ToolStrip
    Friend WithEvents tsbOK As ToolStripButton
    Friend WithEvents tsbCancel As ToolStripButton
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents CountLabel As ToolStripStatusLabel
    Private WithEvents LastViewPageButton As ToolStripButton
    Private WithEvents NextViewPageButton As ToolStripButton
    Private WithEvents ViewPageTextBox As ToolStripTextBox
    Private WithEvents PreviousViewPageButton As ToolStripButton
    Private WithEvents FirstViewPageButton As ToolStripButton
    Private WithEvents ToolStripContainer1 As ToolStripContainer
    Friend WithEvents DataGridControl As DataGridControl
End Class
End Namespace
