Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SearchBox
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
        Me.CloseSearchButton = New System.Windows.Forms.Button()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.SearchMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchButton = New Ralvaro.App.Desktop.Controls.SplitButton()
        Me.SearchTypeButton = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SearchPinButton = New System.Windows.Forms.Button()
        Me.FavoriteComboBox = New Ralvaro.App.Desktop.Controls.ExtendedComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SearchMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'CloseSearchButton
        '
        Me.CloseSearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseSearchButton.Location = New System.Drawing.Point(573, 1)
        Me.CloseSearchButton.Margin = New System.Windows.Forms.Padding(1, 1, 3, 1)
        Me.CloseSearchButton.Name = "CloseSearchButton"
        Me.CloseSearchButton.Size = New System.Drawing.Size(24, 23)
        Me.CloseSearchButton.TabIndex = 5
        Me.CloseSearchButton.Text = "✕"
        Me.ToolTip.SetToolTip(Me.CloseSearchButton, "Zavřít")
        Me.CloseSearchButton.UseVisualStyleBackColor = True
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.SearchTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SearchTextBox.Location = New System.Drawing.Point(191, 3)
        Me.SearchTextBox.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.SearchTextBox.Name = "SearchTextBox"
        Me.SearchTextBox.Size = New System.Drawing.Size(253, 20)
        Me.SearchTextBox.TabIndex = 1
        '
        'SearchMenu
        '
        Me.SearchMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveMenuItem, Me.SaveAsMenuItem, Me.SearchSeparator, Me.DeleteMenuItem})
        Me.SearchMenu.Name = "DgvContextMenu"
        Me.SearchMenu.Size = New System.Drawing.Size(139, 76)
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SaveMenuItem.Name = "SaveMenuItem"
        Me.SaveMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.SaveMenuItem.Text = "Uložit"
        Me.SaveMenuItem.ToolTipText = "Otevře okno Nastavení na kartě Pohledy. Bude možné zobrazit nebo skrýt vybrané sl" &
    "oupce."
        '
        'SaveAsMenuItem
        '
        Me.SaveAsMenuItem.Name = "SaveAsMenuItem"
        Me.SaveAsMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.SaveAsMenuItem.Text = "Uložit jako..."
        '
        'SearchSeparator
        '
        Me.SearchSeparator.Name = "SearchSeparator"
        Me.SearchSeparator.Size = New System.Drawing.Size(135, 6)
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = "DeleteMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.DeleteMenuItem.Text = "Odstranit"
        '
        'SearchButton
        '
        Me.SearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchButton.ClickedImage = "Clicked"
        Me.SearchButton.ContextMenuStrip = Me.SearchMenu
        Me.SearchButton.DisabledImage = "Disabled"
        Me.SearchButton.FocusedImage = "Focused"
        Me.SearchButton.HoverImage = "Hover"
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.ImageKey = "Normal"
        Me.SearchButton.Location = New System.Drawing.Point(447, 1)
        Me.SearchButton.Margin = New System.Windows.Forms.Padding(1)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.NormalImage = "Normal"
        Me.SearchButton.Size = New System.Drawing.Size(72, 23)
        Me.SearchButton.TabIndex = 2
        Me.SearchButton.Text = "Hledat"
        Me.SearchButton.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'SearchTypeButton
        '
        Me.SearchTypeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchTypeButton.Location = New System.Drawing.Point(521, 1)
        Me.SearchTypeButton.Margin = New System.Windows.Forms.Padding(1)
        Me.SearchTypeButton.Name = "SearchTypeButton"
        Me.SearchTypeButton.Size = New System.Drawing.Size(24, 23)
        Me.SearchTypeButton.TabIndex = 3
        Me.SearchTypeButton.Text = "←"
        Me.ToolTip.SetToolTip(Me.SearchTypeButton, "Zjednodušené vyhledávání")
        Me.SearchTypeButton.UseVisualStyleBackColor = True
        '
        'SearchPinButton
        '
        Me.SearchPinButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchPinButton.Image = My.Resources.Resources.pin_down
        Me.SearchPinButton.Location = New System.Drawing.Point(547, 1)
        Me.SearchPinButton.Margin = New System.Windows.Forms.Padding(1)
        Me.SearchPinButton.Name = "SearchPinButton"
        Me.SearchPinButton.Size = New System.Drawing.Size(24, 23)
        Me.SearchPinButton.TabIndex = 4
        Me.SearchPinButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.SearchPinButton, "Skrývat panel")
        Me.SearchPinButton.UseVisualStyleBackColor = True
        '
        'FavoriteComboBox
        '
        Me.FavoriteComboBox.AllowNothing = True
        Me.FavoriteComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FavoriteComboBox.FormattingEnabled = True
        Me.FavoriteComboBox.Location = New System.Drawing.Point(28, 2)
        Me.FavoriteComboBox.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.FavoriteComboBox.Name = "FavoriteComboBox"
        Me.FavoriteComboBox.Size = New System.Drawing.Size(160, 21)
        Me.FavoriteComboBox.TabIndex = 0
        Me.ToolTip.SetToolTip(Me.FavoriteComboBox, "Oblíbené")
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.filter
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(21, 21)
        Me.Panel1.TabIndex = 13
        '
        'SearchBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SearchPinButton)
        Me.Controls.Add(Me.FavoriteComboBox)
        Me.Controls.Add(Me.SearchTypeButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.CloseSearchButton)
        Me.Controls.Add(Me.SearchTextBox)
        Me.MinimumSize = New System.Drawing.Size(200, 25)
        Me.Name = "SearchBox"
        Me.Size = New System.Drawing.Size(600, 25)
        Me.SearchMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents SearchButton As SplitButton
    Private WithEvents SearchTextBox As TextBox
    Private WithEvents SearchMenu As ContextMenuStrip
    Private WithEvents SaveMenuItem As ToolStripMenuItem
    Private WithEvents SaveAsMenuItem As ToolStripMenuItem
    Private WithEvents SearchSeparator As ToolStripSeparator
    Private WithEvents DeleteMenuItem As ToolStripMenuItem
    Private WithEvents CloseSearchButton As Button
    Private WithEvents SearchTypeButton As Button
    Private WithEvents ToolTip As ToolTip
    Private WithEvents SearchPinButton As Button
    Private WithEvents Panel1 As Panel
    Private WithEvents FavoriteComboBox As ExtendedComboBox
End Class
End Namespace
