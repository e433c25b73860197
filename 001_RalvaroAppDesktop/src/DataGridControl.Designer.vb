<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataGridControl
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
        components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SearchPanelContainer = New System.Windows.Forms.SplitContainer()
        Me.SearchBoxContainer = New System.Windows.Forms.SplitContainer()
        Me.lblLoad = New System.Windows.Forms.Label()
        Me.GridView = New System.Windows.Forms.DataGridView()
        Me.SearchPanel = New Ralvaro.App.Desktop.Controls.SearchPanel()
        Me.SearchBox = New Ralvaro.App.Desktop.Controls.SearchBox()
        CType(Me.SearchPanelContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SearchPanelContainer.Panel1.SuspendLayout()
        Me.SearchPanelContainer.Panel2.SuspendLayout()
        Me.SearchPanelContainer.SuspendLayout()
        CType(Me.SearchBoxContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SearchBoxContainer.Panel1.SuspendLayout()
        Me.SearchBoxContainer.Panel2.SuspendLayout()
        Me.SearchBoxContainer.SuspendLayout()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SearchPanelContainer
        '
        Me.SearchPanelContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchPanelContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SearchPanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.SearchPanelContainer.Name = "SearchPanelContainer"
        '
        'SearchPanelContainer.Panel1
        '
        Me.SearchPanelContainer.Panel1.Controls.Add(Me.SearchPanel)
        Me.SearchPanelContainer.Panel1MinSize = 155
        '
        'SearchPanelContainer.Panel2
        '
        Me.SearchPanelContainer.Panel2.Controls.Add(Me.SearchBoxContainer)
        Me.SearchPanelContainer.Panel2MinSize = 200
        Me.SearchPanelContainer.Size = New System.Drawing.Size(600, 400)
        Me.SearchPanelContainer.SplitterDistance = 200
        Me.SearchPanelContainer.TabIndex = 1
        Me.SearchPanelContainer.TabStop = False
        '
        'SearchBoxContainer
        '
        Me.SearchBoxContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchBoxContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SearchBoxContainer.IsSplitterFixed = True
        Me.SearchBoxContainer.Location = New System.Drawing.Point(0, 0)
        Me.SearchBoxContainer.Name = "SearchBoxContainer"
        Me.SearchBoxContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SearchBoxContainer.Panel1
        '
        Me.SearchBoxContainer.Panel1.Controls.Add(Me.SearchBox)
        Me.SearchBoxContainer.Panel1MinSize = 20
        '
        'SearchBoxContainer.Panel2
        '
        Me.SearchBoxContainer.Panel2.Controls.Add(Me.lblLoad)
        Me.SearchBoxContainer.Panel2.Controls.Add(Me.GridView)
        Me.SearchBoxContainer.Size = New System.Drawing.Size(396, 400)
        Me.SearchBoxContainer.SplitterDistance = 25
        Me.SearchBoxContainer.TabIndex = 1
        '
        'lblLoad
        '
        Me.lblLoad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLoad.Location = New System.Drawing.Point(0, 0)
        Me.lblLoad.Name = "lblLoad"
        Me.lblLoad.Size = New System.Drawing.Size(396, 371)
        Me.lblLoad.TabIndex = 0
        Me.lblLoad.Text = "Nahrávám data, prosím počkejte..."
        Me.lblLoad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLoad.Visible = False
        '
        'GridView
        '
        Me.GridView.AllowUserToAddRows = False
        Me.GridView.AllowUserToDeleteRows = False
        Me.GridView.AllowUserToOrderColumns = True
        Me.GridView.AllowUserToResizeRows = False
        Me.GridView.AutoGenerateColumns = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.GridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridView.DefaultCellStyle = DataGridViewCellStyle5
        Me.GridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridView.Location = New System.Drawing.Point(0, 0)
        Me.GridView.Name = "GridView"
        Me.GridView.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.GridView.RowHeadersWidth = 30
        Me.GridView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GridView.RowTemplate.Height = 18
        Me.GridView.RowTemplate.ReadOnly = True
        Me.GridView.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridView.Size = New System.Drawing.Size(396, 371)
        Me.GridView.TabIndex = 1
        '
        'SearchPanel
        '
        Me.SearchPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SearchPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchPanel.Location = New System.Drawing.Point(0, 0)
        Me.SearchPanel.Name = "SearchPanel"
        Me.SearchPanel.Size = New System.Drawing.Size(200, 400)
        Me.SearchPanel.TabIndex = 2
        '
        'SearchBox
        '
        Me.SearchBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchBox.Location = New System.Drawing.Point(0, 0)
        Me.SearchBox.MinimumSize = New System.Drawing.Size(200, 25)
        Me.SearchBox.Name = "SearchBox"
        Me.SearchBox.Size = New System.Drawing.Size(396, 25)
        Me.SearchBox.TabIndex = 0
        '
        'DataGridControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SearchPanelContainer)
        Me.Name = "DataGridControl"
        Me.Size = New System.Drawing.Size(600, 400)
        Me.SearchPanelContainer.Panel1.ResumeLayout(False)
        Me.SearchPanelContainer.Panel2.ResumeLayout(False)
        CType(Me.SearchPanelContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SearchPanelContainer.ResumeLayout(False)
        Me.SearchBoxContainer.Panel1.ResumeLayout(False)
        Me.SearchBoxContainer.Panel2.ResumeLayout(False)
        CType(Me.SearchBoxContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SearchBoxContainer.ResumeLayout(False)
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SearchPanel As Controls.SearchPanel
    Friend WithEvents SearchBox As Controls.SearchBox
    Friend WithEvents lblLoad As System.Windows.Forms.Label
    Friend WithEvents GridView As System.Windows.Forms.DataGridView
    Friend WithEvents SearchPanelContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents SearchBoxContainer As System.Windows.Forms.SplitContainer

End Class
