Namespace Controls.Search
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class IntegrationAukroItemSearchControl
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
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.IdTextBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StatusComboBox = New Ralvaro.App.Desktop.Controls.ExtendedComboBox()
        Me.CategoryTreeView = New Ralvaro.App.Desktop.Controls.CheckedTreeView()
        Me.AccountLabel = New System.Windows.Forms.Label()
        Me.AccountComboBox = New Ralvaro.App.Desktop.Controls.ExtendedComboBox()
        Me.SuspendLayout()
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleTextBox.Location = New System.Drawing.Point(10, 106)
        Me.TitleTextBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(230, 20)
        Me.TitleTextBox.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 137)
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
        Me.Label1.Location = New System.Drawing.Point(8, 93)
        Me.Label1.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Název"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 5)
        Me.Label3.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(234, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Stav"
        '
        'IdTextBox
        '
        Me.IdTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IdTextBox.Location = New System.Drawing.Point(10, 275)
        Me.IdTextBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.IdTextBox.Name = "IdTextBox"
        Me.IdTextBox.Size = New System.Drawing.Size(230, 20)
        Me.IdTextBox.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 262)
        Me.Label4.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(234, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "ID"
        '
        'StatusComboBox
        '
        Me.StatusComboBox.AllowNothing = True
        Me.StatusComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusComboBox.FormattingEnabled = True
        Me.StatusComboBox.Location = New System.Drawing.Point(10, 18)
        Me.StatusComboBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.StatusComboBox.Name = "StatusComboBox"
        Me.StatusComboBox.Size = New System.Drawing.Size(230, 21)
        Me.StatusComboBox.TabIndex = 0
        '
        'CategoryTreeView
        '
        Me.CategoryTreeView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CategoryTreeView.CheckBoxes = True
        Me.CategoryTreeView.FullRowSelect = True
        Me.CategoryTreeView.HideSelection = False
        Me.CategoryTreeView.Location = New System.Drawing.Point(10, 150)
        Me.CategoryTreeView.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.CategoryTreeView.Name = "CategoryTreeView"
        Me.CategoryTreeView.Size = New System.Drawing.Size(230, 102)
        Me.CategoryTreeView.TabIndex = 3
        '
        'AccountLabel
        '
        Me.AccountLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AccountLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.AccountLabel.Location = New System.Drawing.Point(8, 49)
        Me.AccountLabel.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.AccountLabel.Name = "AccountLabel"
        Me.AccountLabel.Size = New System.Drawing.Size(234, 13)
        Me.AccountLabel.TabIndex = 31
        Me.AccountLabel.Text = "Účet"
        '
        'AccountComboBox
        '
        Me.AccountComboBox.AllowNothing = True
        Me.AccountComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AccountComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AccountComboBox.FormattingEnabled = True
        Me.AccountComboBox.Location = New System.Drawing.Point(10, 62)
        Me.AccountComboBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.AccountComboBox.Name = "AccountComboBox"
        Me.AccountComboBox.Size = New System.Drawing.Size(230, 21)
        Me.AccountComboBox.TabIndex = 1
        '
        'IntegrationAukroItemSearchControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.AccountLabel)
        Me.Controls.Add(Me.AccountComboBox)
        Me.Controls.Add(Me.IdTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.StatusComboBox)
        Me.Controls.Add(Me.CategoryTreeView)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "IntegrationAukroItemSearchControl"
        Me.Size = New System.Drawing.Size(250, 300)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleTextBox As TextBox
    Private WithEvents Label2 As Label
    Private WithEvents Label1 As Label
    Private WithEvents CategoryTreeView As CheckedTreeView
    Private WithEvents Label3 As Label
    Private WithEvents StatusComboBox As ExtendedComboBox
    Private WithEvents Label4 As Label
    Private WithEvents IdTextBox As TextBox
    Private WithEvents AccountLabel As Label
    Private WithEvents AccountComboBox As ExtendedComboBox
End Class
End Namespace
