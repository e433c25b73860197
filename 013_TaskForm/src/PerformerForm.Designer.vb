<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PerformerForm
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Progress = New System.Windows.Forms.ProgressBar()
        SuspendLayout()
        ' 
        ' Progress
        ' 
        Progress.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Progress.Location = New System.Drawing.Point(12, 14)
        Progress.Name = "Progress"
        Progress.Size = New System.Drawing.Size(250, 20)
        Progress.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Progress.TabIndex = 1
        ' 
        ' PerformerForm
        ' 
        ClientSize = New System.Drawing.Size(274, 46)
        ControlBox = False
        Controls.Add(Progress)
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        MaximizeBox = False
        MaximumSize = New System.Drawing.Size(290, 85)
        MinimizeBox = False
        MinimumSize = New System.Drawing.Size(290, 85)
        Name = "PerformerForm"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Text = "Please wait..."
        ResumeLayout(False)
    End Sub

    Public WithEvents Progress As System.Windows.Forms.ProgressBar
End Class
