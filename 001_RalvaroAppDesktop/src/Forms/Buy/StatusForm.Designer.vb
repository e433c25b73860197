Namespace Forms.Buy
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StatusForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.FinalCheckBox = New System.Windows.Forms.CheckBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ChooseColorButton = New System.Windows.Forms.Button()
        Me.ColorPanel = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.StockComboBox = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleTextBox.Location = New System.Drawing.Point(59, 27)
        Me.TitleTextBox.MaxLength = 20
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(145, 20)
        Me.TitleTextBox.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Název:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(216, 25)
        Me.ToolStrip1.TabIndex = 8
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'FinalCheckBox
        '
        Me.FinalCheckBox.AutoSize = True
        Me.FinalCheckBox.Location = New System.Drawing.Point(15, 98)
        Me.FinalCheckBox.Name = "FinalCheckBox"
        Me.FinalCheckBox.Size = New System.Drawing.Size(132, 17)
        Me.FinalCheckBox.TabIndex = 2
        Me.FinalCheckBox.Text = "Tento stav je koncový"
        Me.ToolTip.SetToolTip(Me.FinalCheckBox, "Pøedpokládá se, že s objednávkou se nebude již dále pracovat. Koncové stavy jsou " & _
                "typicky ""Vyøízena"" nebo ""Stornována"".")
        Me.FinalCheckBox.UseVisualStyleBackColor = True
        '
        'ToolTip
        '
        Me.ToolTip.IsBalloon = True
        '
        'ChooseColorButton
        '
        Me.ChooseColorButton.Location = New System.Drawing.Point(80, 123)
        Me.ChooseColorButton.Name = "ChooseColorButton"
        Me.ChooseColorButton.Size = New System.Drawing.Size(109, 23)
        Me.ChooseColorButton.TabIndex = 3
        Me.ChooseColorButton.Text = "Vybrat"
        Me.ChooseColorButton.UseVisualStyleBackColor = True
        '
        'ColorPanel
        '
        Me.ColorPanel.BackColor = System.Drawing.Color.Black
        Me.ColorPanel.Location = New System.Drawing.Point(59, 128)
        Me.ColorPanel.Name = "ColorPanel"
        Me.ColorPanel.Size = New System.Drawing.Size(14, 14)
        Me.ColorPanel.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Barva:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Vliv na sklad:"
        '
        'StockComboBox
        '
        Me.StockComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StockComboBox.FormattingEnabled = True
        Me.StockComboBox.Items.AddRange(New Object() {"Bez vlivu na sklad", "Zboží na cestě", "Zboží skladem"})
        Me.StockComboBox.Location = New System.Drawing.Point(12, 71)
        Me.StockComboBox.Name = "StockComboBox"
        Me.StockComboBox.Size = New System.Drawing.Size(192, 21)
        Me.StockComboBox.TabIndex = 1
        '
        'StatusForm
        '
        Me.ClientSize = New System.Drawing.Size(216, 158)
        Me.Controls.Add(Me.StockComboBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.FinalCheckBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ColorPanel)
        Me.Controls.Add(Me.ChooseColorButton)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StatusForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stav nákupu"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents TitleTextBox As TextBox
    Private WithEvents Label1 As Label
    Private WithEvents ToolStrip1 As ToolStrip
    Private WithEvents tsbOK As ToolStripButton
    Private WithEvents tsbCancel As ToolStripButton
    Private WithEvents FinalCheckBox As CheckBox
    Private WithEvents ToolTip As ToolTip
    Private WithEvents ChooseColorButton As Button
    Private WithEvents ColorPanel As Panel
    Private WithEvents Label2 As Label
    Private WithEvents Label3 As Label
    Friend WithEvents StockComboBox As ComboBox
End Class
End Namespace
