Namespace Forms.Product
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServisPanel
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.gbServisCustomer = New System.Windows.Forms.GroupBox()
        Me.ServisCustomerDGV = New Ralvaro.App.Desktop.BasicGridView(Me.components)
        Me.gbServisDealer = New System.Windows.Forms.GroupBox()
        Me.ServisDealerDGV = New Ralvaro.App.Desktop.BasicGridView(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.gbServisCustomer.SuspendLayout()
        CType(Me.ServisCustomerDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbServisDealer.SuspendLayout()
        CType(Me.ServisDealerDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbServisCustomer)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.gbServisDealer)
        Me.SplitContainer1.Size = New System.Drawing.Size(413, 500)
        Me.SplitContainer1.SplitterDistance = 243
        Me.SplitContainer1.TabIndex = 1
        '
        'gbServisCustomer
        '
        Me.gbServisCustomer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbServisCustomer.Controls.Add(Me.ServisCustomerDGV)
        Me.gbServisCustomer.Location = New System.Drawing.Point(5, 3)
        Me.gbServisCustomer.Name = "gbServisCustomer"
        Me.gbServisCustomer.Size = New System.Drawing.Size(403, 237)
        Me.gbServisCustomer.TabIndex = 0
        Me.gbServisCustomer.TabStop = False
        Me.gbServisCustomer.Text = "Reklamace zákazníků"
        '
        'ServisCustomerDGV
        '
        Me.ServisCustomerDGV.AllowUserToAddRows = False
        Me.ServisCustomerDGV.AllowUserToDeleteRows = False
        Me.ServisCustomerDGV.AllowUserToOrderColumns = True
        Me.ServisCustomerDGV.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ServisCustomerDGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ServisCustomerDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ServisCustomerDGV.DefaultCellStyle = DataGridViewCellStyle2
        Me.ServisCustomerDGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ServisCustomerDGV.Location = New System.Drawing.Point(3, 16)
        Me.ServisCustomerDGV.Name = "ServisCustomerDGV"
        Me.ServisCustomerDGV.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ServisCustomerDGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.ServisCustomerDGV.RowHeadersWidth = 30
        Me.ServisCustomerDGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ServisCustomerDGV.RowTemplate.Height = 18
        Me.ServisCustomerDGV.RowTemplate.ReadOnly = True
        Me.ServisCustomerDGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ServisCustomerDGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ServisCustomerDGV.Size = New System.Drawing.Size(397, 218)
        Me.ServisCustomerDGV.TabIndex = 1
        Me.ServisCustomerDGV.UseSort = True
        Me.ServisCustomerDGV.ViewName = "servis_customer_sum"
        Me.ServisCustomerDGV.ViewProvider = Nothing
        '
        'gbServisDealer
        '
        Me.gbServisDealer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbServisDealer.Controls.Add(Me.ServisDealerDGV)
        Me.gbServisDealer.Location = New System.Drawing.Point(5, 3)
        Me.gbServisDealer.Name = "gbServisDealer"
        Me.gbServisDealer.Size = New System.Drawing.Size(403, 246)
        Me.gbServisDealer.TabIndex = 0
        Me.gbServisDealer.TabStop = False
        Me.gbServisDealer.Text = "Reklamace u dodavatelů"
        '
        'ServisDealerDGV
        '
        Me.ServisDealerDGV.AllowUserToAddRows = False
        Me.ServisDealerDGV.AllowUserToDeleteRows = False
        Me.ServisDealerDGV.AllowUserToOrderColumns = True
        Me.ServisDealerDGV.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ServisDealerDGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.ServisDealerDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ServisDealerDGV.DefaultCellStyle = DataGridViewCellStyle5
        Me.ServisDealerDGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ServisDealerDGV.Location = New System.Drawing.Point(3, 16)
        Me.ServisDealerDGV.Name = "ServisDealerDGV"
        Me.ServisDealerDGV.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ServisDealerDGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.ServisDealerDGV.RowHeadersWidth = 30
        Me.ServisDealerDGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ServisDealerDGV.RowTemplate.Height = 18
        Me.ServisDealerDGV.RowTemplate.ReadOnly = True
        Me.ServisDealerDGV.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ServisDealerDGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ServisDealerDGV.Size = New System.Drawing.Size(397, 227)
        Me.ServisDealerDGV.TabIndex = 1
        Me.ServisDealerDGV.UseSort = True
        Me.ServisDealerDGV.ViewName = "servis_dealer_sum"
        Me.ServisDealerDGV.ViewProvider = Nothing
        '
        'ServisPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "ServisPanel"
        Me.Size = New System.Drawing.Size(413, 500)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.gbServisCustomer.ResumeLayout(False)
        CType(Me.ServisCustomerDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbServisDealer.ResumeLayout(False)
        CType(Me.ServisDealerDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents gbServisCustomer As System.Windows.Forms.GroupBox
    Friend WithEvents ServisCustomerDGV As Ralvaro.App.Desktop.BasicGridView
    Friend WithEvents gbServisDealer As System.Windows.Forms.GroupBox
    Friend WithEvents ServisDealerDGV As Ralvaro.App.Desktop.BasicGridView
End Class
End Namespace
