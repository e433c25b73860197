<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWelcome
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.linkManual = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdYes = New System.Windows.Forms.Button()
        Me.cmdLater = New System.Windows.Forms.Button()
        Me.cmdNo = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.linkManual)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdYes)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdLater)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdNo)
        Me.SplitContainer1.Size = New System.Drawing.Size(380, 193)
        Me.SplitContainer1.SplitterDistance = 143
        Me.SplitContainer1.TabIndex = 8
        Me.SplitContainer1.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(84, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(288, 53)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Učení je však nejrychlejší na konkrétních příkladech." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Přejete si nyní do programu nahrát vzorové objed" & _
    "návky, zboží, nákupy a další?"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'linkManual
        '
        Me.linkManual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkManual.Location = New System.Drawing.Point(84, 64)
        Me.linkManual.Name = "linkManual"
        Me.linkManual.Size = New System.Drawing.Size(288, 23)
        Me.linkManual.TabIndex = 9
        Me.linkManual.TabStop = True
        Me.linkManual.Text = "www.vendor.example"
        Me.linkManual.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.information_64
        Me.PictureBox1.Location = New System.Drawing.Point(14, 35)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(84, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(288, 29)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Pro snadnou orientaci v programu jsme pro vás připravili sadu online videonávodů n" & _
    "a:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(87, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(285, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Děkujeme za stažení a instalaci aplikace Ralvaro."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdYes
        '
        Me.cmdYes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdYes.Location = New System.Drawing.Point(26, 11)
        Me.cmdYes.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdYes.Name = "cmdYes"
        Me.cmdYes.Size = New System.Drawing.Size(84, 23)
        Me.cmdYes.TabIndex = 0
        Me.cmdYes.Text = "Ano"
        '
        'cmdLater
        '
        Me.cmdLater.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdLater.AutoSize = True
        Me.cmdLater.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdLater.Location = New System.Drawing.Point(214, 11)
        Me.cmdLater.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdLater.Name = "cmdLater"
        Me.cmdLater.Size = New System.Drawing.Size(140, 23)
        Me.cmdLater.TabIndex = 2
        Me.cmdLater.Text = "Zobrazit později"
        '
        'cmdNo
        '
        Me.cmdNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdNo.Location = New System.Drawing.Point(120, 11)
        Me.cmdNo.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdNo.Name = "cmdNo"
        Me.cmdNo.Size = New System.Drawing.Size(84, 23)
        Me.cmdNo.TabIndex = 1
        Me.cmdNo.Text = "Ne"
        '
        'frmWelcome
        '
        Me.AcceptButton = Me.cmdYes
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdLater
        Me.ClientSize = New System.Drawing.Size(380, 193)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWelcome"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Vítejte v aplikaci Ralvaro"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents linkManual As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdYes As System.Windows.Forms.Button
    Friend WithEvents cmdLater As System.Windows.Forms.Button
    Friend WithEvents cmdNo As System.Windows.Forms.Button
End Class
