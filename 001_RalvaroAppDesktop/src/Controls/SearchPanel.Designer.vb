Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SearchPanel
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
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.CloseSearchButton = New System.Windows.Forms.Button()
        Me.SearchTypeButton = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SearchPinButton = New System.Windows.Forms.Button()
        Me.ClearLink = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FavoriteComboBox = New ExtendedComboBox()
        Me.ProductSearchControl = New Ralvaro.App.Desktop.Controls.Search.ProductSearchControl()
        Me.SellSearchControl = New Ralvaro.App.Desktop.Controls.Search.SellSearchControl()
        Me.IntegrationAukroItemSearchControl = New Ralvaro.App.Desktop.Controls.Search.IntegrationAukroItemSearchControl()
        Me.IntegrationAukroOfferSearchControl = New Ralvaro.App.Desktop.Controls.Search.IntegrationAukroOfferSearchControl()
        Me.SuspendLayout()
        '
        'SearchButton
        '
        Me.SearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchButton.Location = New System.Drawing.Point(156, 366)
        Me.SearchButton.Margin = New System.Windows.Forms.Padding(3, 5, 10, 10)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(84, 23)
        Me.SearchButton.TabIndex = 3
        Me.SearchButton.Text = "Hledat"
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'CloseSearchButton
        '
        Me.CloseSearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseSearchButton.Location = New System.Drawing.Point(216, 10)
        Me.CloseSearchButton.Margin = New System.Windows.Forms.Padding(3, 10, 10, 5)
        Me.CloseSearchButton.Name = "CloseSearchButton"
        Me.CloseSearchButton.Size = New System.Drawing.Size(24, 23)
        Me.CloseSearchButton.TabIndex = 11
        Me.CloseSearchButton.Text = "✕"
        Me.ToolTip.SetToolTip(Me.CloseSearchButton, "Zavřít")
        Me.CloseSearchButton.UseVisualStyleBackColor = True
        '
        'SearchTypeButton
        '
        Me.SearchTypeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchTypeButton.Location = New System.Drawing.Point(156, 10)
        Me.SearchTypeButton.Margin = New System.Windows.Forms.Padding(3, 10, 3, 5)
        Me.SearchTypeButton.Name = "SearchTypeButton"
        Me.SearchTypeButton.Size = New System.Drawing.Size(24, 23)
        Me.SearchTypeButton.TabIndex = 9
        Me.SearchTypeButton.Text = "→"
        Me.ToolTip.SetToolTip(Me.SearchTypeButton, "Pokročilé filtrování")
        Me.SearchTypeButton.UseVisualStyleBackColor = True
        '
        'SearchPinButton
        '
        Me.SearchPinButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchPinButton.Image = My.Resources.Resources.pin_down
        Me.SearchPinButton.Location = New System.Drawing.Point(186, 10)
        Me.SearchPinButton.Margin = New System.Windows.Forms.Padding(3, 10, 3, 5)
        Me.SearchPinButton.Name = "SearchPinButton"
        Me.SearchPinButton.Size = New System.Drawing.Size(24, 23)
        Me.SearchPinButton.TabIndex = 10
        Me.SearchPinButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.SearchPinButton, "Skrývat panel")
        Me.SearchPinButton.UseVisualStyleBackColor = True
        '
        'ClearLink
        '
        Me.ClearLink.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClearLink.Location = New System.Drawing.Point(10, 366)
        Me.ClearLink.Margin = New System.Windows.Forms.Padding(10, 5, 10, 0)
        Me.ClearLink.Name = "ClearLink"
        Me.ClearLink.Size = New System.Drawing.Size(133, 23)
        Me.ClearLink.TabIndex = 2
        Me.ClearLink.TabStop = True
        Me.ClearLink.Text = "Zrušit filtr"
        Me.ClearLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.filter
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel1.Location = New System.Drawing.Point(10, 9)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(10, 9, 10, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(24, 24)
        Me.Panel1.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 43)
        Me.Label1.Margin = New System.Windows.Forms.Padding(8, 5, 8, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Oblíbené"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(10, 87)
        Me.Label2.Margin = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(230, 2)
        Me.Label2.TabIndex = 21
        '
        'FavoriteComboBox
        '
        Me.FavoriteComboBox.AllowNothing = True
        Me.FavoriteComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FavoriteComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FavoriteComboBox.FormattingEnabled = True
        Me.FavoriteComboBox.Location = New System.Drawing.Point(10, 56)
        Me.FavoriteComboBox.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.FavoriteComboBox.Name = "FavoriteComboBox"
        Me.FavoriteComboBox.Size = New System.Drawing.Size(230, 21)
        Me.FavoriteComboBox.TabIndex = 0
        Me.ToolTip.SetToolTip(Me.FavoriteComboBox, "Oblíbené")
        '
        'ProductSearchControl
        '
        Me.ProductSearchControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProductSearchControl.AutoScroll = True
        Me.ProductSearchControl.AutoScrollMinSize = New System.Drawing.Size(0, 250)
        Me.ProductSearchControl.Location = New System.Drawing.Point(0, 94)
        Me.ProductSearchControl.Margin = New System.Windows.Forms.Padding(0)
        Me.ProductSearchControl.Name = "ProductSearchControl"
        Me.ProductSearchControl.Size = New System.Drawing.Size(250, 270)
        Me.ProductSearchControl.TabIndex = 0
        '
        'SellSearchControl
        '
        Me.SellSearchControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SellSearchControl.AutoScroll = True
        Me.SellSearchControl.AutoScrollMinSize = New System.Drawing.Size(0, 398)
        Me.SellSearchControl.Location = New System.Drawing.Point(0, 94)
        Me.SellSearchControl.Margin = New System.Windows.Forms.Padding(0)
        Me.SellSearchControl.Name = "SellSearchControl"
        Me.SellSearchControl.Size = New System.Drawing.Size(250, 267)
        Me.SellSearchControl.TabIndex = 0
        '
        'IntegrationAukroItemSearchControl
        '
        Me.IntegrationAukroItemSearchControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IntegrationAukroItemSearchControl.AutoScroll = True
        Me.IntegrationAukroItemSearchControl.AutoScrollMinSize = New System.Drawing.Size(0, 250)
        Me.IntegrationAukroItemSearchControl.Location = New System.Drawing.Point(0, 94)
        Me.IntegrationAukroItemSearchControl.Margin = New System.Windows.Forms.Padding(0)
        Me.IntegrationAukroItemSearchControl.Name = "IntegrationAukroItemSearchControl"
        Me.IntegrationAukroItemSearchControl.Size = New System.Drawing.Size(250, 270)
        Me.IntegrationAukroItemSearchControl.TabIndex = 0
        '
        'IntegrationAukroOfferSearchControl
        '
        Me.IntegrationAukroOfferSearchControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IntegrationAukroOfferSearchControl.AutoScroll = True
        Me.IntegrationAukroOfferSearchControl.AutoScrollMinSize = New System.Drawing.Size(0, 250)
        Me.IntegrationAukroOfferSearchControl.Location = New System.Drawing.Point(0, 94)
        Me.IntegrationAukroOfferSearchControl.Margin = New System.Windows.Forms.Padding(0)
        Me.IntegrationAukroOfferSearchControl.Name = "IntegrationAukroOfferSearchControl"
        Me.IntegrationAukroOfferSearchControl.Size = New System.Drawing.Size(250, 270)
        Me.IntegrationAukroOfferSearchControl.TabIndex = 0
        '
        'SearchPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FavoriteComboBox)
        Me.Controls.Add(Me.ProductSearchControl)
        Me.Controls.Add(Me.SellSearchControl)
        Me.Controls.Add(Me.IntegrationAukroItemSearchControl)
        Me.Controls.Add(Me.IntegrationAukroOfferSearchControl)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ClearLink)
        Me.Controls.Add(Me.SearchPinButton)
        Me.Controls.Add(Me.SearchTypeButton)
        Me.Controls.Add(Me.CloseSearchButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Name = "SearchPanel"
        Me.Size = New System.Drawing.Size(250, 399)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents SearchButton As Button
    Private WithEvents CloseSearchButton As Button
    Private WithEvents SearchTypeButton As Button
    Private WithEvents ToolTip As ToolTip
    Private WithEvents SearchPinButton As Button
    Private WithEvents ClearLink As LinkLabel
    Private WithEvents Panel1 As Panel
    Friend WithEvents SellSearchControl As Search.SellSearchControl
    Friend WithEvents ProductSearchControl As Search.ProductSearchControl
    Friend WithEvents IntegrationAukroItemSearchControl As Search.IntegrationAukroItemSearchControl
    Friend WithEvents IntegrationAukroOfferSearchControl As Search.IntegrationAukroOfferSearchControl
    Private WithEvents Label1 As Label
    Private WithEvents Label2 As Label
    Private WithEvents FavoriteComboBox As ExtendedComboBox
End Class
End Namespace
