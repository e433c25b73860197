Namespace Forms.Entity
    Partial Class ShopAukroItemToolbar
        Inherits Toolbar

        Private WithEvents tsbAdd As ToolStripButton
        Private WithEvents tsbEdit As ToolStripButton
        Private WithEvents tsbRemove As ToolStripButton
        Private WithEvents tsbShopAukro As ToolStripDropDownButton
        Private WithEvents tsbChangeQuantity As ToolStripButton
        Private WithEvents tsbCancel As ToolStripButton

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
            tsbAdd = New ToolStripButton
            tsbEdit = New ToolStripButton
            tsbRemove = New ToolStripButton
            tsbShopAukro = New ToolStripDropDownButton()
            tsbChangeQuantity = New ToolStripButton
            tsbCancel = New ToolStripButton

            'tsbAdd
            tsbAdd.Image = My.Resources.plus
            tsbAdd.Name = "tsbAdd"
            tsbAdd.Text = "&Přidat"
            tsbAdd.ToolTipText = "Přidat předmět (Alt+P)" & vbNewLine _
                                & "Otevře okno pro přiřazení předmětu vystaveného na Aukro.cz k tomuto zboží."

            'tsbEdit
            tsbEdit.Image = My.Resources.edit_16x16
            tsbEdit.Name = "tsbEdit"
            tsbEdit.Text = "&Otevřít"
            tsbEdit.ToolTipText = "Otevřít předmět (Alt+O)" & vbNewLine _
                                & "Zobrazí detaily aktuálně označeného předmětu v novém okně."

            'tsbRemove
            tsbRemove.Image = My.Resources.remove_16x16
            tsbRemove.Name = "tsbRemove"
            tsbRemove.Text = "&Odebrat"
            tsbRemove.ToolTipText = "Odebrat předmět (Alt+O)" & vbNewLine _
                                  & "Odebere označený předmět z výpisu."

            'tsbShopAukro
            tsbShopAukro.DropDownItems.AddRange(New ToolStripItem() {tsbChangeQuantity, tsbCancel})
            tsbShopAukro.Image = My.Resources.aukro_16
            tsbShopAukro.Name = "tsbShopAukro"
            tsbShopAukro.Text = "&Aukro.cz"

            'tsbChangeQuantity
            tsbChangeQuantity.Image = My.Resources.calculator_pencil
            tsbChangeQuantity.Name = "tsbChangeQuantity"
            tsbChangeQuantity.Text = "&Změnit množství"
            tsbChangeQuantity.ToolTipText = "Změnit množství (Alt+A+Z)" & vbNewLine _
                                          & "Změní množství aktuálně označeného předmětu na Aukro.cz."

            'tsbCancel
            tsbCancel.Image = My.Resources.blog_minus_16
            tsbCancel.Name = "tsbCancelOffer"
            tsbCancel.Text = "&Ukončit nabídku"
            tsbCancel.ToolTipText = "Ukončit nabídku (Alt+A+U)" & vbNewLine _
                                          & "Ukončí aktuálně označenou nabídku na Aukro.cz."

            'Toolbar
            Me.Items.AddRange(New ToolStripItem() {tsbAdd, tsbEdit, tsbRemove, tsbShopAukro})
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
