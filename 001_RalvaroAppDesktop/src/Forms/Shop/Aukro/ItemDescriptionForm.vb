' Closes the item description dialog with a Cancel result, either from its close button or from
' Escape, which clicks that button.
Namespace Forms.Shop.Aukro
Friend Class ItemDescriptionForm
    Private Sub Me_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                tsbClose.PerformClick()
        End Select
    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        ' Setting DialogResult closes a modally shown form and returns Cancel to the caller.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

End Class
End Namespace
