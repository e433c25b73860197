Namespace Forms.Shop.Aukro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DealForm
    Inherits BindingForm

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbOK = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.ItemLabel = New System.Windows.Forms.Label()
        Me.ItemLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.CustomerLabel = New System.Windows.Forms.Label()
        Me.CustomerValueLabel = New System.Windows.Forms.Label()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.QuantityValueLabel = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DateValueLabel = New System.Windows.Forms.Label()
        Me.FeedbackAddedCheckBox = New System.Windows.Forms.CheckBox()
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'BindingSource
        '
        Me.BindingSource.DataSource = GetType(Ralvaro.Platform.Database.IntegrationAukroDeal)
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOK, Me.tsbCancel})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Size = New System.Drawing.Size(334, 25)
        Me.tsMain.Name = "tsMain"
        '
        'tsbOK
        '
        Me.tsbOK.Image = My.Resources.Resources.ok_16
        Me.tsbOK.Text = "OK"
        Me.tsbOK.Name = "tsbOK"
        '
        'tsbCancel
        '
        Me.tsbCancel.Image = My.Resources.Resources.cancel_16
        Me.tsbCancel.Text = "Zrušit"
        Me.tsbCancel.Name = "tsbCancel"
        '
        'ItemLabel
        '
        Me.ItemLabel.AutoSize = True
        Me.ItemLabel.Location = New System.Drawing.Point(12, 38)
        Me.ItemLabel.Text = "Předmět"
        Me.ItemLabel.Name = "ItemLabel"
        '
        'ItemLinkLabel
        '
        Me.ItemLinkLabel.AutoEllipsis = True
        Me.ItemLinkLabel.Location = New System.Drawing.Point(100, 38)
        Me.ItemLinkLabel.Size = New System.Drawing.Size(222, 13)
        Me.ItemLinkLabel.Name = "ItemLinkLabel"
        '
        'CustomerLabel
        '
        Me.CustomerLabel.AutoSize = True
        Me.CustomerLabel.Location = New System.Drawing.Point(12, 62)
        Me.CustomerLabel.Text = "Kupující"
        Me.CustomerLabel.Name = "CustomerLabel"
        '
        'CustomerValueLabel
        '
        Me.CustomerValueLabel.AutoSize = True
        Me.CustomerValueLabel.Location = New System.Drawing.Point(100, 62)
        Me.CustomerValueLabel.Name = "CustomerValueLabel"
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Location = New System.Drawing.Point(12, 86)
        Me.QuantityLabel.Text = "Množství"
        Me.QuantityLabel.Name = "QuantityLabel"
        '
        'QuantityValueLabel
        '
        Me.QuantityValueLabel.AutoSize = True
        Me.QuantityValueLabel.Location = New System.Drawing.Point(100, 86)
        Me.QuantityValueLabel.Name = "QuantityValueLabel"
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(12, 110)
        Me.DateLabel.Text = "Datum"
        Me.DateLabel.Name = "DateLabel"
        '
        'DateValueLabel
        '
        Me.DateValueLabel.AutoSize = True
        Me.DateValueLabel.Location = New System.Drawing.Point(100, 110)
        Me.DateValueLabel.Name = "DateValueLabel"
        '
        'FeedbackAddedCheckBox
        '
        Me.FeedbackAddedCheckBox.AutoSize = True
        Me.FeedbackAddedCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.BindingSource, "FeedbackAdded", True))
        Me.FeedbackAddedCheckBox.Location = New System.Drawing.Point(100, 134)
        Me.FeedbackAddedCheckBox.Text = "Hodnocení přidáno"
        Me.FeedbackAddedCheckBox.Name = "FeedbackAddedCheckBox"
        Me.FeedbackAddedCheckBox.TabIndex = 0
        '
        'DealForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 164)
        Me.Controls.Add(Me.FeedbackAddedCheckBox)
        Me.Controls.Add(Me.DateValueLabel)
        Me.Controls.Add(Me.DateLabel)
        Me.Controls.Add(Me.QuantityValueLabel)
        Me.Controls.Add(Me.QuantityLabel)
        Me.Controls.Add(Me.CustomerValueLabel)
        Me.Controls.Add(Me.CustomerLabel)
        Me.Controls.Add(Me.ItemLinkLabel)
        Me.Controls.Add(Me.ItemLabel)
        Me.Controls.Add(Me.tsMain)
        Me.DataSource = GetType(Ralvaro.Platform.Database.IntegrationAukroDeal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DealForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Prodej na Aukro.cz"
        CType(Me.BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents tsMain As System.Windows.Forms.ToolStrip
    Private WithEvents tsbOK As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Private WithEvents ItemLabel As System.Windows.Forms.Label
    Private WithEvents ItemLinkLabel As System.Windows.Forms.LinkLabel
    Private WithEvents CustomerLabel As System.Windows.Forms.Label
    Private WithEvents CustomerValueLabel As System.Windows.Forms.Label
    Private WithEvents QuantityLabel As System.Windows.Forms.Label
    Private WithEvents QuantityValueLabel As System.Windows.Forms.Label
    Private WithEvents DateLabel As System.Windows.Forms.Label
    Private WithEvents DateValueLabel As System.Windows.Forms.Label
    Private WithEvents FeedbackAddedCheckBox As System.Windows.Forms.CheckBox
End Class
End Namespace
