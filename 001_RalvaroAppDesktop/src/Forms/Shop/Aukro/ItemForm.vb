' Shows one auction item taken from DataSource as a read-only detail dialog, with its deals in a
' grid. Load fills the labels, binds the deals and restores the grid layout, which closing saves
' again. The toolbar and grid open related forms for a deal or the description, and the title link
' opens the item's web page.
Imports Ralvaro.App.Desktop.Helpers

Namespace Forms.Shop.Aukro
Friend Class ItemForm

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim item As Ralvaro.Platform.Database.IntegrationAukroItem = DataSource
        lblName.Text = item.Title
        lblStatus.Text = item.Status
        lblDateStart.Text = item.DateStartLocalString
        lblDateEnd.Text = item.DateEndLocalString
        ' Sold quantity is the sum over deals, e.g. deals of 2 and 3 give "5 ks"; no deals give "0
        ' ks".
        lblQuantitySold.Text = String.Format("{0} ks", item.DealCollection.Sum(Function(x) x.Quantity))
        lblQuantityLeft.Text = String.Format("{0} ks", item.Quantity)
        lblID.Text = item.Id
        ' The separator and the description button appear only when the item has a description.
        ToolStripSeparator1.Visible = (item.IntegrationAukroItemDescription IsNot Nothing)
        tsbDescription.Visible = (item.IntegrationAukroItemDescription IsNot Nothing)

        BGV.AutoGenerateColumns = False
        BGV.DataSource = New Equin.ApplicationFramework.BindingListView(Of Ralvaro.Platform.Database.IntegrationAukroDeal)(item.DealCollection)

        item = Nothing
        ' The view provider is set before LoadView so the saved layout can be found.
        BGV.ViewProvider = New RalvaroViewProvider()
        BGV.LoadView()
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        BGV.SaveView()
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Enter and Escape both close the dialog as cancelled.
            Case Keys.Enter
                tsbCancel.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lblName_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblName.LinkClicked
        Process.Start("https://aukro.cz/item-" & DirectCast(DataSource, Ralvaro.Platform.Database.IntegrationAukroItem).Id)
    End Sub

    ''' <summary>
    ''' Double-clicking a deal row edits it as well.
    ''' </summary>
    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click, BGV.CellMouseDoubleClick
        BasicGridViewHelper.EditRelatedForm("shop_aukro_deal", Me.Database, BGV)
    End Sub

    Private Sub tsbDescription_Click(sender As Object, e As EventArgs) Handles tsbDescription.Click
        Common.ShowRelatedForm("shop_aukro_item", "shop_aukro_item_description", DataSource, Me.Database)
    End Sub
End Class
End Namespace
