<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriceTable
    Inherits System.Windows.Forms.UserControl

    'UserControl je csm formulaov (Windows Form) tud pouit k pepisu metody dispose trdy, 
    'kter uvolouje prvky formule.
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

    'Vyadovno Prvkem Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'POZNMKA: t nsledujc procedura je vyadovna Prvkem Windows Form Designer
    'Pro pravy lze pout Windows Form Designer.  
    'Neupravujte pravy v editoru zdrojovho kdu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.VatRate15TextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.VatRate0TextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.TotalRate0TextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.BaseRate0TextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.BaseRate15TextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.TotalRate15TextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BaseRate21TextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.VatRate21TextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.TotalRate21TextBox = New Ralvaro.App.Desktop.Controls.DecimalTextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.VatRate15TextBox, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.VatRate0TextBox, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TotalRate0TextBox, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BaseRate0TextBox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BaseRate15TextBox, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TotalRate15TextBox, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.BaseRate21TextBox, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.VatRate21TextBox, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TotalRate21TextBox, 3, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(300, 73)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(0, 33)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "15%"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(210, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Celkem"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(120, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "DPH"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VatRate15TextBox
        '
        Me.VatRate15TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VatRate15TextBox.Location = New System.Drawing.Point(117, 33)
        Me.VatRate15TextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.VatRate15TextBox.Name = "VatRate15TextBox"
        Me.VatRate15TextBox.Size = New System.Drawing.Size(90, 20)
        Me.VatRate15TextBox.TabIndex = 4
        Me.VatRate15TextBox.Tag = "15"
        Me.VatRate15TextBox.Text = "0,00"
        Me.VatRate15TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VatRate15TextBox.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'VatRate0TextBox
        '
        Me.VatRate0TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VatRate0TextBox.Enabled = False
        Me.VatRate0TextBox.Location = New System.Drawing.Point(117, 13)
        Me.VatRate0TextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.VatRate0TextBox.Name = "VatRate0TextBox"
        Me.VatRate0TextBox.Size = New System.Drawing.Size(90, 20)
        Me.VatRate0TextBox.TabIndex = 1
        Me.VatRate0TextBox.Tag = "0"
        Me.VatRate0TextBox.Text = "0,00"
        Me.VatRate0TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VatRate0TextBox.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'TotalRate0TextBox
        '
        Me.TotalRate0TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotalRate0TextBox.Location = New System.Drawing.Point(207, 13)
        Me.TotalRate0TextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.TotalRate0TextBox.Name = "TotalRate0TextBox"
        Me.TotalRate0TextBox.Size = New System.Drawing.Size(93, 20)
        Me.TotalRate0TextBox.TabIndex = 2
        Me.TotalRate0TextBox.Tag = "0"
        Me.TotalRate0TextBox.Text = "0,00"
        Me.TotalRate0TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TotalRate0TextBox.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'BaseRate0TextBox
        '
        Me.BaseRate0TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BaseRate0TextBox.Location = New System.Drawing.Point(27, 13)
        Me.BaseRate0TextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.BaseRate0TextBox.Name = "BaseRate0TextBox"
        Me.BaseRate0TextBox.Size = New System.Drawing.Size(90, 20)
        Me.BaseRate0TextBox.TabIndex = 0
        Me.BaseRate0TextBox.Tag = "0"
        Me.BaseRate0TextBox.Text = "0,00"
        Me.BaseRate0TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BaseRate0TextBox.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'BaseRate15TextBox
        '
        Me.BaseRate15TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BaseRate15TextBox.Location = New System.Drawing.Point(27, 33)
        Me.BaseRate15TextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.BaseRate15TextBox.Name = "BaseRate15TextBox"
        Me.BaseRate15TextBox.Size = New System.Drawing.Size(90, 20)
        Me.BaseRate15TextBox.TabIndex = 3
        Me.BaseRate15TextBox.Tag = "15"
        Me.BaseRate15TextBox.Text = "0,00"
        Me.BaseRate15TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BaseRate15TextBox.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'TotalRate15TextBox
        '
        Me.TotalRate15TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotalRate15TextBox.Location = New System.Drawing.Point(207, 33)
        Me.TotalRate15TextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.TotalRate15TextBox.Name = "TotalRate15TextBox"
        Me.TotalRate15TextBox.Size = New System.Drawing.Size(93, 20)
        Me.TotalRate15TextBox.TabIndex = 5
        Me.TotalRate15TextBox.Tag = "15"
        Me.TotalRate15TextBox.Text = "0,00"
        Me.TotalRate15TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TotalRate15TextBox.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Základ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 13)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 20)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "0%"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(0, 53)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "21%"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BaseRate21TextBox
        '
        Me.BaseRate21TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BaseRate21TextBox.Location = New System.Drawing.Point(27, 53)
        Me.BaseRate21TextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.BaseRate21TextBox.Name = "BaseRate21TextBox"
        Me.BaseRate21TextBox.Size = New System.Drawing.Size(90, 20)
        Me.BaseRate21TextBox.TabIndex = 6
        Me.BaseRate21TextBox.Tag = "21"
        Me.BaseRate21TextBox.Text = "0,00"
        Me.BaseRate21TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BaseRate21TextBox.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'VatRate21TextBox
        '
        Me.VatRate21TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VatRate21TextBox.Location = New System.Drawing.Point(117, 53)
        Me.VatRate21TextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.VatRate21TextBox.Name = "VatRate21TextBox"
        Me.VatRate21TextBox.Size = New System.Drawing.Size(90, 20)
        Me.VatRate21TextBox.TabIndex = 7
        Me.VatRate21TextBox.Tag = "21"
        Me.VatRate21TextBox.Text = "0,00"
        Me.VatRate21TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.VatRate21TextBox.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'TotalRate21TextBox
        '
        Me.TotalRate21TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotalRate21TextBox.Location = New System.Drawing.Point(207, 53)
        Me.TotalRate21TextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.TotalRate21TextBox.Name = "TotalRate21TextBox"
        Me.TotalRate21TextBox.Size = New System.Drawing.Size(93, 20)
        Me.TotalRate21TextBox.TabIndex = 8
        Me.TotalRate21TextBox.Tag = "21"
        Me.TotalRate21TextBox.Text = "0,00"
        Me.TotalRate21TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TotalRate21TextBox.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'PriceTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "PriceTable"
        Me.Size = New System.Drawing.Size(300, 73)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents VatRate15TextBox As Controls.DecimalTextBox
    Friend WithEvents VatRate0TextBox As Controls.DecimalTextBox
    Friend WithEvents TotalRate0TextBox As Controls.DecimalTextBox
    Friend WithEvents BaseRate0TextBox As Controls.DecimalTextBox
    Friend WithEvents BaseRate15TextBox As Controls.DecimalTextBox
    Friend WithEvents TotalRate15TextBox As Controls.DecimalTextBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents BaseRate21TextBox As Controls.DecimalTextBox
    Friend WithEvents VatRate21TextBox As Controls.DecimalTextBox
    Friend WithEvents TotalRate21TextBox As Controls.DecimalTextBox
End Class
