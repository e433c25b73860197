Imports Ralvaro.App.Desktop.Controls

Namespace Forms.Synchronization
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SourceForm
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
        ToolStrip1 = New ToolStrip()
        tsbOK = New ToolStripButton()
        tsbCancel = New ToolStripButton()
        TreeView = New CheckedTreeView()
        ToolStrip1.SuspendLayout()
        SuspendLayout()
        ' 
        ' ToolStrip1
        ' 
        ToolStrip1.Items.AddRange(New ToolStripItem() {tsbOK, tsbCancel})
        ToolStrip1.Location = New Point(0, 0)
        ToolStrip1.Name = "ToolStrip1"
        ToolStrip1.Size = New Size(234, 25)
        ToolStrip1.TabIndex = 92
        ToolStrip1.Text = "ToolStrip1"
        ' 
        ' tsbOK
        ' 
        tsbOK.Image = My.Resources.Resources.ok_16
        tsbOK.ImageTransparentColor = Color.Magenta
        tsbOK.Name = "tsbOK"
        tsbOK.Size = New Size(43, 22)
        tsbOK.Text = "OK"
        ' 
        ' tsbCancel
        ' 
        tsbCancel.Image = My.Resources.Resources.cancel_16
        tsbCancel.ImageTransparentColor = Color.Magenta
        tsbCancel.Name = "tsbCancel"
        tsbCancel.Size = New Size(57, 22)
        tsbCancel.Text = "Zrušit"
        ' 
        ' TreeView
        ' 
        TreeView.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        TreeView.CheckBoxes = True
        TreeView.Location = New Point(0, 28)
        TreeView.Name = "TreeView"
        TreeView.Size = New Size(234, 134)
        TreeView.TabIndex = 93
        ' 
        ' SynchroniseForm
        ' 
        ClientSize = New Size(234, 162)
        Controls.Add(TreeView)
        Controls.Add(ToolStrip1)
        FormBorderStyle = FormBorderStyle.FixedDialog
        KeyPreview = True
        MaximizeBox = False
        MinimizeBox = False
        Name = "SynchroniseForm"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Synchronizace"
        ToolStrip1.ResumeLayout(False)
        ToolStrip1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Private WithEvents ToolStrip1 As ToolStrip
    Private WithEvents tsbOK As ToolStripButton
    Private WithEvents tsbCancel As ToolStripButton
    Private WithEvents TreeView As CheckedTreeView
End Class
End Namespace
