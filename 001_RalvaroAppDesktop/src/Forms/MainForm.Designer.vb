Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XmlImportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AukroCategoryMappingMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotificationMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpRootMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.CountLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LastViewPageButton = New System.Windows.Forms.ToolStripButton()
        Me.NextViewPageButton = New System.Windows.Forms.ToolStripButton()
        Me.ViewPageTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.PreviousViewPageButton = New System.Windows.Forms.ToolStripButton()
        Me.FirstViewPageButton = New System.Windows.Forms.ToolStripButton()
        Me.MainSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.ModuleListBox = New System.Windows.Forms.ListBox()
        Me.ToolStripContainer = New System.Windows.Forms.ToolStripContainer()
        Me.DataGridControl = New DataGridControl()
        Me.MainMenu.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplitContainer.Panel1.SuspendLayout()
        Me.MainSplitContainer.Panel2.SuspendLayout()
        Me.MainSplitContainer.SuspendLayout()
        Me.ToolStripContainer.ContentPanel.SuspendLayout()
        Me.ToolStripContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.ToolsMenuItem, Me.HelpRootMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(984, 24)
        Me.MainMenu.TabIndex = 0
        '
        'FileMenuItem
        '
        Me.FileMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitMenuItem})
        Me.FileMenuItem.Name = "FileMenuItem"
        Me.FileMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.FileMenuItem.Text = "&Soubor"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitMenuItem.Text = "&Konec"
        '
        'ToolsMenuItem
        '
        Me.ToolsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XmlImportMenuItem, Me.AukroCategoryMappingMenuItem, Me.NotificationMenuItem, Me.SettingMenuItem})
        Me.ToolsMenuItem.Name = "ToolsMenuItem"
        Me.ToolsMenuItem.Size = New System.Drawing.Size(68, 20)
        Me.ToolsMenuItem.Text = "&Nástroje"
        '
        'XmlImportMenuItem
        '
        Me.XmlImportMenuItem.Image = My.Resources.Resources.download_16
        Me.XmlImportMenuItem.Name = "XmlImportMenuItem"
        Me.XmlImportMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.XmlImportMenuItem.Text = "Import objednávek z XML..."
        '
        'AukroCategoryMappingMenuItem
        '
        Me.AukroCategoryMappingMenuItem.Name = "AukroCategoryMappingMenuItem"
        Me.AukroCategoryMappingMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AukroCategoryMappingMenuItem.Text = "Mapování kategorií Aukro.cz..."
        'NotificationMenuItem
        '
        Me.NotificationMenuItem.Name = "NotificationMenuItem"
        Me.NotificationMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.NotificationMenuItem.Text = "Upozornění..."
        '
        'SettingMenuItem
        '
        Me.SettingMenuItem.Image = My.Resources.Resources.wrench_screwdriver_16
        Me.SettingMenuItem.Name = "SettingMenuItem"
        Me.SettingMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SettingMenuItem.Text = "Nastavení..."
        '
        'HelpRootMenuItem
        '
        Me.HelpRootMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpMenuItem})
        Me.HelpRootMenuItem.Name = "HelpRootMenuItem"
        Me.HelpRootMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.HelpRootMenuItem.Text = "Nápo&věda"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Image = My.Resources.Resources.help_16
        Me.HelpMenuItem.Name = "HelpMenuItem"
        Me.HelpMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.HelpMenuItem.Text = "Nápověda"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CountLabel, Me.LastViewPageButton, Me.NextViewPageButton, Me.ViewPageTextBox, Me.PreviousViewPageButton, Me.FirstViewPageButton})
        Me.StatusStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.StatusStrip.Location = New System.Drawing.Point(0, 637)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip.TabIndex = 2
        '
        'CountLabel
        '
        Me.CountLabel.Name = "CountLabel"
        Me.CountLabel.Size = New System.Drawing.Size(68, 19)
        Me.CountLabel.Text = "CountLabel"
        '
        'LastViewPageButton
        '
        Me.LastViewPageButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LastViewPageButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LastViewPageButton.Image = My.Resources.Resources.arrow_stop_right
        Me.LastViewPageButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LastViewPageButton.Name = "LastViewPageButton"
        Me.LastViewPageButton.Size = New System.Drawing.Size(23, 22)
        Me.LastViewPageButton.Text = "Poslední stránka"
        '
        'NextViewPageButton
        '
        Me.NextViewPageButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.NextViewPageButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NextViewPageButton.Image = My.Resources.Resources.arrow_right
        Me.NextViewPageButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NextViewPageButton.Name = "NextViewPageButton"
        Me.NextViewPageButton.Size = New System.Drawing.Size(23, 22)
        Me.NextViewPageButton.Text = "Další stránka"
        '
        'ViewPageTextBox
        '
        Me.ViewPageTextBox.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ViewPageTextBox.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.ViewPageTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.ViewPageTextBox.Name = "ViewPageTextBox"
        Me.ViewPageTextBox.Size = New System.Drawing.Size(30, 20)
        Me.ViewPageTextBox.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PreviousViewPageButton
        '
        Me.PreviousViewPageButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.PreviousViewPageButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PreviousViewPageButton.Image = My.Resources.Resources.arrow_left
        Me.PreviousViewPageButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PreviousViewPageButton.Name = "PreviousViewPageButton"
        Me.PreviousViewPageButton.Size = New System.Drawing.Size(23, 22)
        Me.PreviousViewPageButton.Text = "Předchozí stránka"
        '
        'FirstViewPageButton
        '
        Me.FirstViewPageButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.FirstViewPageButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FirstViewPageButton.Image = My.Resources.Resources.arrow_stop_left
        Me.FirstViewPageButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FirstViewPageButton.Name = "FirstViewPageButton"
        Me.FirstViewPageButton.Size = New System.Drawing.Size(23, 22)
        Me.FirstViewPageButton.Text = "První stránka"
        '
        'MainSplitContainer
        '
        Me.MainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.MainSplitContainer.Location = New System.Drawing.Point(0, 24)
        Me.MainSplitContainer.Name = "MainSplitContainer"
        '
        'MainSplitContainer.Panel1
        '
        Me.MainSplitContainer.Panel1.Controls.Add(Me.ModuleListBox)
        '
        'MainSplitContainer.Panel2
        '
        Me.MainSplitContainer.Panel2.Controls.Add(Me.ToolStripContainer)
        Me.MainSplitContainer.Size = New System.Drawing.Size(984, 613)
        Me.MainSplitContainer.SplitterDistance = 200
        Me.MainSplitContainer.TabIndex = 1
        '
        'ModuleListBox
        '
        Me.ModuleListBox.DisplayMember = "Value"
        Me.ModuleListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ModuleListBox.IntegralHeight = False
        Me.ModuleListBox.ItemHeight = 16
        Me.ModuleListBox.Location = New System.Drawing.Point(0, 0)
        Me.ModuleListBox.Name = "ModuleListBox"
        Me.ModuleListBox.Size = New System.Drawing.Size(200, 613)
        Me.ModuleListBox.TabIndex = 0
        '
        'ToolStripContainer
        '
        Me.ToolStripContainer.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer.ContentPanel
        '
        Me.ToolStripContainer.ContentPanel.Controls.Add(Me.DataGridControl)
        Me.ToolStripContainer.ContentPanel.Size = New System.Drawing.Size(780, 588)
        Me.ToolStripContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer.LeftToolStripPanelVisible = False
        Me.ToolStripContainer.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer.Name = "ToolStripContainer"
        Me.ToolStripContainer.RightToolStripPanelVisible = False
        Me.ToolStripContainer.Size = New System.Drawing.Size(780, 613)
        Me.ToolStripContainer.TabIndex = 0
        '
        'DataGridControl
        '
        Me.DataGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridControl.Location = New System.Drawing.Point(0, 0)
        Me.DataGridControl.Name = "DataGridControl"
        Me.DataGridControl.Size = New System.Drawing.Size(780, 588)
        Me.DataGridControl.TabIndex = 0
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.MainSplitContainer)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MainMenu)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ralvaro"
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.MainSplitContainer.Panel1.ResumeLayout(False)
        Me.MainSplitContainer.Panel2.ResumeLayout(False)
        CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitContainer.ResumeLayout(False)
        Me.ToolStripContainer.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer.ResumeLayout(False)
        Me.ToolStripContainer.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents MainMenu As MenuStrip
    Private WithEvents AukroCategoryMappingMenuItem As ToolStripMenuItem
    Private WithEvents FileMenuItem As ToolStripMenuItem
    Private WithEvents ExitMenuItem As ToolStripMenuItem
    Private WithEvents ToolsMenuItem As ToolStripMenuItem
    Private WithEvents XmlImportMenuItem As ToolStripMenuItem
    Private WithEvents SettingMenuItem As ToolStripMenuItem
    Private WithEvents NotificationMenuItem As ToolStripMenuItem
    Private WithEvents HelpRootMenuItem As ToolStripMenuItem
    Private WithEvents HelpMenuItem As ToolStripMenuItem
    Private WithEvents StatusStrip As StatusStrip
    Private WithEvents CountLabel As ToolStripStatusLabel
    Private WithEvents LastViewPageButton As ToolStripButton
    Private WithEvents NextViewPageButton As ToolStripButton
    Private WithEvents ViewPageTextBox As ToolStripTextBox
    Private WithEvents PreviousViewPageButton As ToolStripButton
    Private WithEvents FirstViewPageButton As ToolStripButton
    Private WithEvents MainSplitContainer As SplitContainer
    Private WithEvents ModuleListBox As ListBox
    Private WithEvents ToolStripContainer As ToolStripContainer
    Friend WithEvents DataGridControl As DataGridControl
End Class
End Namespace
