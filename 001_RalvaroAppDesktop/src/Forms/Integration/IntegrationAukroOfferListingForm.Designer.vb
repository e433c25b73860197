Namespace Forms.Integration

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IntegrationAukroOfferListingForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.ListingDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.ListingDateCheckBox = New System.Windows.Forms.CheckBox()
        Me.TimeIntervalCheckBox = New System.Windows.Forms.CheckBox()
        Me.MinutesIntervalTextBox = New System.Windows.Forms.NumericUpDown()
        Me.MinutesIntervalLabel = New System.Windows.Forms.Label()
        Me.SecondsIntervalTextBox = New System.Windows.Forms.NumericUpDown()
        Me.SecondsIntervalLabel = New System.Windows.Forms.Label()
        Me.tsMain.SuspendLayout()
        CType(Me.MinutesIntervalTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondsIntervalTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListingDatePicker
        '
        Me.ListingDatePicker.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListingDatePicker.CustomFormat = "d.M.yyyy H:mm"
        Me.ListingDatePicker.Enabled = False
        Me.ListingDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ListingDatePicker.Location = New System.Drawing.Point(12, 54)
        Me.ListingDatePicker.Name = "ListingDatePicker"
        Me.ListingDatePicker.Size = New System.Drawing.Size(227, 20)
        Me.ListingDatePicker.TabIndex = 0
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.cmdCancel})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(251, 25)
        Me.tsMain.TabIndex = 2
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOK.Name = "tsbOK"
        Me.tsbOK.Size = New System.Drawing.Size(43, 22)
        Me.tsbOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = My.Resources.Resources.cancel_16
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(57, 22)
        Me.cmdCancel.Text = "Zrušit"
        '
        'ListingDateCheckBox
        '
        Me.ListingDateCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListingDateCheckBox.Location = New System.Drawing.Point(12, 28)
        Me.ListingDateCheckBox.Name = "ListingDateCheckBox"
        Me.ListingDateCheckBox.Size = New System.Drawing.Size(227, 20)
        Me.ListingDateCheckBox.TabIndex = 0
        Me.ListingDateCheckBox.Text = "Naplánované vystavení"
        Me.ListingDateCheckBox.UseVisualStyleBackColor = True
        '
        'TimeIntervalCheckBox
        '
        Me.TimeIntervalCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TimeIntervalCheckBox.Location = New System.Drawing.Point(12, 80)
        Me.TimeIntervalCheckBox.Name = "TimeIntervalCheckBox"
        Me.TimeIntervalCheckBox.Size = New System.Drawing.Size(227, 20)
        Me.TimeIntervalCheckBox.TabIndex = 3
        Me.TimeIntervalCheckBox.Text = "Časový interval mezi nabídkami"
        Me.TimeIntervalCheckBox.UseVisualStyleBackColor = True
        '
        'MinutesIntervalTextBox
        '
        Me.MinutesIntervalTextBox.Enabled = False
        Me.MinutesIntervalTextBox.Location = New System.Drawing.Point(12, 106)
        Me.MinutesIntervalTextBox.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.MinutesIntervalTextBox.Name = "MinutesIntervalTextBox"
        Me.MinutesIntervalTextBox.Size = New System.Drawing.Size(40, 20)
        Me.MinutesIntervalTextBox.TabIndex = 4
        Me.MinutesIntervalTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MinutesIntervalLabel
        '
        Me.MinutesIntervalLabel.AutoSize = True
        Me.MinutesIntervalLabel.Enabled = False
        Me.MinutesIntervalLabel.Location = New System.Drawing.Point(58, 109)
        Me.MinutesIntervalLabel.Name = "MinutesIntervalLabel"
        Me.MinutesIntervalLabel.Size = New System.Drawing.Size(32, 13)
        Me.MinutesIntervalLabel.TabIndex = 5
        Me.MinutesIntervalLabel.Text = "minut"
        '
        'SecondsIntervalTextBox
        '
        Me.SecondsIntervalTextBox.Enabled = False
        Me.SecondsIntervalTextBox.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.SecondsIntervalTextBox.Location = New System.Drawing.Point(96, 106)
        Me.SecondsIntervalTextBox.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.SecondsIntervalTextBox.Name = "SecondsIntervalTextBox"
        Me.SecondsIntervalTextBox.Size = New System.Drawing.Size(40, 20)
        Me.SecondsIntervalTextBox.TabIndex = 6
        Me.SecondsIntervalTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SecondsIntervalLabel
        '
        Me.SecondsIntervalLabel.AutoSize = True
        Me.SecondsIntervalLabel.Enabled = False
        Me.SecondsIntervalLabel.Location = New System.Drawing.Point(142, 109)
        Me.SecondsIntervalLabel.Name = "SecondsIntervalLabel"
        Me.SecondsIntervalLabel.Size = New System.Drawing.Size(42, 13)
        Me.SecondsIntervalLabel.TabIndex = 7
        Me.SecondsIntervalLabel.Text = "sekund"
        '
        'IntegrationAukroOfferListingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(251, 141)
        Me.Controls.Add(Me.SecondsIntervalLabel)
        Me.Controls.Add(Me.SecondsIntervalTextBox)
        Me.Controls.Add(Me.MinutesIntervalLabel)
        Me.Controls.Add(Me.MinutesIntervalTextBox)
        Me.Controls.Add(Me.TimeIntervalCheckBox)
        Me.Controls.Add(Me.ListingDateCheckBox)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.ListingDatePicker)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IntegrationAukroOfferListingForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Vystavení nabídek na Aukro.cz"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        CType(Me.MinutesIntervalTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondsIntervalTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents ListingDatePicker As DateTimePicker
    Private WithEvents tsMain As ToolStrip
    Private WithEvents ListingDateCheckBox As CheckBox
    Private WithEvents TimeIntervalCheckBox As CheckBox
    Private WithEvents MinutesIntervalTextBox As NumericUpDown
    Private WithEvents MinutesIntervalLabel As Label
    Private WithEvents SecondsIntervalTextBox As NumericUpDown
    Private WithEvents SecondsIntervalLabel As Label
    Private WithEvents tsbOK As ToolStripButton
    Private WithEvents cmdCancel As ToolStripButton
End Class

End Namespace
