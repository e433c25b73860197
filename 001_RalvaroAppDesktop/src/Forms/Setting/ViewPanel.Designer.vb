Namespace Forms.Setting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ViewPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PageSizeTextBox = New System.Windows.Forms.TextBox()
        Me.ckbFulltextSearch = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cbView = New System.Windows.Forms.ComboBox()
        Me.ColumnListBox = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckbFulltextSearch)
        Me.GroupBox1.Controls.Add(Me.PageSizeTextBox)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Size = New System.Drawing.Size(384, 75)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seznamy"
        Me.GroupBox1.Name = "GroupBox1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Počet řádků na stránce:"
        Me.Label1.Name = "Label1"
        '
        'PageSizeTextBox
        '
        Me.PageSizeTextBox.Location = New System.Drawing.Point(240, 19)
        Me.PageSizeTextBox.Size = New System.Drawing.Size(138, 20)
        Me.PageSizeTextBox.TabIndex = 1
        Me.PageSizeTextBox.Name = "PageSizeTextBox"
        '
        'ckbFulltextSearch
        '
        Me.ckbFulltextSearch.AutoSize = True
        Me.ckbFulltextSearch.Location = New System.Drawing.Point(15, 48)
        Me.ckbFulltextSearch.TabIndex = 2
        Me.ckbFulltextSearch.Text = "Fulltextové vyhledávání"
        Me.ckbFulltextSearch.UseVisualStyleBackColor = True
        Me.ckbFulltextSearch.Name = "ckbFulltextSearch"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ColumnListBox)
        Me.GroupBox2.Controls.Add(Me.cbView)
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 91)
        Me.GroupBox2.Size = New System.Drawing.Size(384, 260)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sloupce"
        Me.GroupBox2.Name = "GroupBox2"
        '
        'cbView
        '
        Me.cbView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbView.DisplayMember = "Name"
        Me.cbView.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbView.Location = New System.Drawing.Point(6, 19)
        Me.cbView.Size = New System.Drawing.Size(372, 21)
        Me.cbView.TabIndex = 0
        Me.cbView.ValueMember = "Id"
        Me.cbView.Name = "cbView"
        '
        'ColumnListBox
        '
        Me.ColumnListBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColumnListBox.CheckOnClick = True
        Me.ColumnListBox.DisplayMember = "Title"
        Me.ColumnListBox.Location = New System.Drawing.Point(6, 46)
        Me.ColumnListBox.Size = New System.Drawing.Size(372, 199)
        Me.ColumnListBox.TabIndex = 1
        Me.ColumnListBox.Name = "ColumnListBox"
        '
        'ViewPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(400, 360)
        Me.Size = New System.Drawing.Size(400, 360)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ViewPanel"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PageSizeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ckbFulltextSearch As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbView As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnListBox As System.Windows.Forms.CheckedListBox
End Class
End Namespace
