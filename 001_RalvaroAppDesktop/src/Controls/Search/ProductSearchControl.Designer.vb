Namespace Controls.Search
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProductSearchControl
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
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.PlaceTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.IdTextBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CategoryTreeView = New Ralvaro.App.Desktop.Controls.CheckedTreeView()
        Me.ArchiveCheckBox = New System.Windows.Forms.CheckBox()
        Me.IntegrationAukroItemTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SkuTextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleTextBox.Location = New System.Drawing.Point(10, 18)
        Me.TitleTextBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(230, 20)
        Me.TitleTextBox.TabIndex = 0
        '
        'PlaceTextBox
        '
        Me.PlaceTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PlaceTextBox.Location = New System.Drawing.Point(10, 256)
        Me.PlaceTextBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.PlaceTextBox.Name = "PlaceTextBox"
        Me.PlaceTextBox.Size = New System.Drawing.Size(230, 20)
        Me.PlaceTextBox.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 243)
        Me.Label5.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(234, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Umístění"
        '
        'IdTextBox
        '
        Me.IdTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IdTextBox.Location = New System.Drawing.Point(10, 170)
        Me.IdTextBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.IdTextBox.Name = "IdTextBox"
        Me.IdTextBox.Size = New System.Drawing.Size(230, 20)
        Me.IdTextBox.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 157)
        Me.Label4.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(234, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "ID"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 49)
        Me.Label2.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(234, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Kategorie"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Název"
        '
        'CategoryTreeView
        '
        Me.CategoryTreeView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CategoryTreeView.CheckBoxes = True
        Me.CategoryTreeView.FullRowSelect = True
        Me.CategoryTreeView.HideSelection = False
        Me.CategoryTreeView.Location = New System.Drawing.Point(10, 62)
        Me.CategoryTreeView.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.CategoryTreeView.Name = "CategoryTreeView"
        Me.CategoryTreeView.Size = New System.Drawing.Size(230, 85)
        Me.CategoryTreeView.TabIndex = 1
        '
        'ArchiveCheckBox
        '
        Me.ArchiveCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ArchiveCheckBox.Location = New System.Drawing.Point(10, 329)
        Me.ArchiveCheckBox.Margin = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me.ArchiveCheckBox.Name = "ArchiveCheckBox"
        Me.ArchiveCheckBox.Size = New System.Drawing.Size(230, 16)
        Me.ArchiveCheckBox.TabIndex = 6
        Me.ArchiveCheckBox.Text = "Zobrazit archivované"
        Me.ArchiveCheckBox.UseVisualStyleBackColor = True
        '
        'IntegrationAukroItemTextBox
        '
        Me.IntegrationAukroItemTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IntegrationAukroItemTextBox.Location = New System.Drawing.Point(9, 299)
        Me.IntegrationAukroItemTextBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.IntegrationAukroItemTextBox.Name = "IntegrationAukroItemTextBox"
        Me.IntegrationAukroItemTextBox.Size = New System.Drawing.Size(231, 20)
        Me.IntegrationAukroItemTextBox.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 286)
        Me.Label3.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(233, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Číslo nabídky na Aukro.cz"
        '
        'SkuTextBox
        '
        Me.SkuTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SkuTextBox.Location = New System.Drawing.Point(10, 213)
        Me.SkuTextBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.SkuTextBox.Name = "SkuTextBox"
        Me.SkuTextBox.Size = New System.Drawing.Size(230, 20)
        Me.SkuTextBox.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 200)
        Me.Label6.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(234, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "SKU"
        '
        'ProductSearchControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.SkuTextBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.IntegrationAukroItemTextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ArchiveCheckBox)
        Me.Controls.Add(Me.CategoryTreeView)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.PlaceTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.IdTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ProductSearchControl"
        Me.Size = New System.Drawing.Size(250, 350)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TitleTextBox As TextBox
    Private WithEvents Label5 As Label
    Private WithEvents Label4 As Label
    Private WithEvents Label2 As Label
    Private WithEvents Label1 As Label
    Private WithEvents CategoryTreeView As CheckedTreeView
    Private WithEvents ArchiveCheckBox As CheckBox
    Private WithEvents PlaceTextBox As TextBox
    Private WithEvents IntegrationAukroItemTextBox As TextBox
    Private WithEvents Label3 As Label
    Private WithEvents SkuTextBox As TextBox
    Private WithEvents Label6 As Label
    Private WithEvents IdTextBox As TextBox
End Class
End Namespace
