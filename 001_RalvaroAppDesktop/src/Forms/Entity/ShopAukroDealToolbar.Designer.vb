Namespace Forms.Entity
    Partial Class ShopAukroDealToolbar
        Inherits Toolbar

        Friend WithEvents tsbEdit As ToolStripButton

        'Component overrides dispose to clean up the component list.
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

        'Required by the Component Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Component Designer
        'It can be modified using the Component Designer.  Do not modify it
        'using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            components = New ComponentModel.Container
            tsbEdit = New ToolStripButton

            'tsbEdit
            tsbEdit.Image = My.Resources.edit_16x16
            tsbEdit.ImageTransparentColor = Color.Magenta
            tsbEdit.Name = "tsbEdit"
            tsbEdit.Size = New System.Drawing.Size(66, 22)
            tsbEdit.Text = "&Otevřít"
            tsbEdit.ToolTipText = "Otevřít prodej (Alt+O)" & vbNewLine _
                                & "Zobrazí detaily prodeje realizovaného na Aukro.cz."

            'Toolbar
            Me.Items.AddRange(New ToolStripItem() {tsbEdit})
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
