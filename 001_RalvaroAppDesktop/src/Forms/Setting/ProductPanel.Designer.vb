Namespace Forms.Setting
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ProductPanel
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
        Me.CategoryListControl = New Ralvaro.App.Desktop.Forms.Setting.Product.CategoryListControl()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DescriptionTemplateTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CategoryListControl)
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Size = New System.Drawing.Size(384, 147)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Kategorie"
        Me.GroupBox1.Name = "GroupBox1"
        '
        'CategoryListControl
        '
        Me.CategoryListControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CategoryListControl.Location = New System.Drawing.Point(6, 19)
        Me.CategoryListControl.Size = New System.Drawing.Size(372, 122)
        Me.CategoryListControl.TabIndex = 0
        Me.CategoryListControl.Name = "CategoryListControl"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DescriptionTemplateTextBox)
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 163)
        Me.GroupBox2.Size = New System.Drawing.Size(384, 150)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Šablona popisu zboží"
        Me.GroupBox2.Name = "GroupBox2"
        '
        'DescriptionTemplateTextBox
        '
        Me.DescriptionTemplateTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescriptionTemplateTextBox.AcceptsReturn = True
        Me.DescriptionTemplateTextBox.Location = New System.Drawing.Point(6, 19)
        Me.DescriptionTemplateTextBox.Multiline = True
        Me.DescriptionTemplateTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionTemplateTextBox.Size = New System.Drawing.Size(372, 125)
        Me.DescriptionTemplateTextBox.TabIndex = 0
        Me.DescriptionTemplateTextBox.Name = "DescriptionTemplateTextBox"
        '
        'ProductPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(400, 325)
        Me.Size = New System.Drawing.Size(400, 325)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ProductPanel"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CategoryListControl As Ralvaro.App.Desktop.Forms.Setting.Product.CategoryListControl
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DescriptionTemplateTextBox As System.Windows.Forms.TextBox
End Class
End Namespace
