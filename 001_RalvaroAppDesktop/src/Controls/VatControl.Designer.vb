Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VatControl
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

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.RateComboBox = New System.Windows.Forms.ComboBox()
        Me.InclusionComboBox = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.InclusionComboBox, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RateComboBox, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(100, 21)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'RateComboBox
        '
        Me.RateComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RateComboBox.DisplayMember = "Value"
        Me.RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RateComboBox.FormattingEnabled = True
        Me.RateComboBox.Location = New System.Drawing.Point(52, 0)
        Me.RateComboBox.Margin = New System.Windows.Forms.Padding(0)
        Me.RateComboBox.Name = "RateComboBox"
        Me.RateComboBox.Size = New System.Drawing.Size(48, 21)
        Me.RateComboBox.TabIndex = 1016
        Me.RateComboBox.ValueMember = "Key"
        '
        'InclusionComboBox
        '
        Me.InclusionComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InclusionComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InclusionComboBox.FormattingEnabled = True
        Me.InclusionComboBox.Items.AddRange(New Object() {"bez DPH", "s DPH"})
        Me.InclusionComboBox.Location = New System.Drawing.Point(0, 0)
        Me.InclusionComboBox.Margin = New System.Windows.Forms.Padding(0)
        Me.InclusionComboBox.Name = "InclusionComboBox"
        Me.InclusionComboBox.Size = New System.Drawing.Size(47, 21)
        Me.InclusionComboBox.TabIndex = 1015
        '
        'VatControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximumSize = New System.Drawing.Size(300, 21)
        Me.MinimumSize = New System.Drawing.Size(100, 21)
        Me.Name = "VatControl"
        Me.Size = New System.Drawing.Size(100, 21)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents TableLayoutPanel1 As TableLayoutPanel
    Private WithEvents InclusionComboBox As ComboBox
    Private WithEvents RateComboBox As ComboBox
End Class
End Namespace
