Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SizePanel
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.HeightTextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.WidthTextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.DepthTextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.UnitComboBox = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.HeightTextBox, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.WidthTextBox, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DepthTextBox, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(201, 21)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'HeightTextBox
        '
        Me.HeightTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeightTextBox.Location = New System.Drawing.Point(66, 0)
        Me.HeightTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.HeightTextBox.Name = "HeightTextBox"
        Me.HeightTextBox.Size = New System.Drawing.Size(68, 20)
        Me.HeightTextBox.TabIndex = 2
        Me.HeightTextBox.Text = "0,00"
        Me.HeightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.HeightTextBox.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'WidthTextBox
        '
        Me.WidthTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WidthTextBox.Location = New System.Drawing.Point(0, 0)
        Me.WidthTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.WidthTextBox.Name = "WidthTextBox"
        Me.WidthTextBox.Size = New System.Drawing.Size(66, 20)
        Me.WidthTextBox.TabIndex = 1
        Me.WidthTextBox.Text = "0,00"
        Me.WidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.WidthTextBox.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'DepthTextBox
        '
        Me.DepthTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DepthTextBox.Location = New System.Drawing.Point(134, 0)
        Me.DepthTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.DepthTextBox.Name = "DepthTextBox"
        Me.DepthTextBox.Size = New System.Drawing.Size(67, 20)
        Me.DepthTextBox.TabIndex = 3
        Me.DepthTextBox.Text = "0,00"
        Me.DepthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DepthTextBox.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'UnitComboBox
        '
        Me.UnitComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UnitComboBox.FormattingEnabled = True
        Me.UnitComboBox.Items.AddRange(New Object() {"cm", "m"})
        Me.UnitComboBox.Location = New System.Drawing.Point(201, 0)
        Me.UnitComboBox.Margin = New System.Windows.Forms.Padding(0)
        Me.UnitComboBox.Name = "UnitComboBox"
        Me.UnitComboBox.Size = New System.Drawing.Size(55, 21)
        Me.UnitComboBox.TabIndex = 1
        '
        'SizePanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.UnitComboBox)
        Me.MaximumSize = New System.Drawing.Size(256, 21)
        Me.MinimumSize = New System.Drawing.Size(128, 21)
        Me.Name = "SizePanel"
        Me.Size = New System.Drawing.Size(256, 21)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
    Private WithEvents DepthTextBox As DecimalTextBox
    Private WithEvents HeightTextBox As DecimalTextBox
    Private WithEvents WidthTextBox As DecimalTextBox
    Private WithEvents UnitComboBox As ComboBox

End Class
End Namespace
