Imports Ralvaro.Platform.Database

Namespace Forms.Shop.Aukro
''' <summary>
''' One sale (deal) of an Aukro item: what was sold to whom and when; only the feedback mark is
''' edited. The item's title opens its page on Aukro.cz.
''' </summary>
Friend Class DealForm

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' DataSource must hold an IntegrationAukroDeal when the form loads.
        Dim Deal As IntegrationAukroDeal = DataSource
        ItemLinkLabel.Text = $"{Deal.IntegrationAukroItem?.Title} ({Deal.IntegrationAukroItemId})"
        CustomerValueLabel.Text = Deal.IntegrationAukroCustomer?.Username
        QuantityValueLabel.Text = $"{Deal.Quantity} ks"
        DateValueLabel.Text = Deal.Date.ToString("d.M.yyyy H:mm")
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        ProcessTabKey(False)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub ItemLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ItemLinkLabel.LinkClicked
        Process.Start("https://aukro.cz/item-" & DirectCast(DataSource, IntegrationAukroDeal).IntegrationAukroItemId)
    End Sub

End Class
End Namespace
