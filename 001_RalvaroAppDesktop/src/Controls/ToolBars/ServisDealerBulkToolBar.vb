' Turns clicks on the toolbar's seven buttons into public events, so a host form can react without
' reaching into the buttons. Each handler passes the click's EventArgs on unchanged and drops the
' sender, so subscribers tell buttons apart only by which event fired.
Namespace Controls.ToolBars
Friend Class ServisDealerBulkToolBar
    Public Event CreateButtonClicked(ByVal e As EventArgs)

    Public Event EditButtonClicked(ByVal e As EventArgs)

    Public Event RemoveButtonClicked(ByVal e As EventArgs)

    Public Event PrintButtonClicked(ByVal e As EventArgs)

    Public Event ParcelCreateButtonClicked(ByVal e As EventArgs)

    Public Event ParcelAddCodeButtonClicked(ByVal e As EventArgs)

    Public Event ParcelDisplayButtonClicked(ByVal e As EventArgs)

    ''' <summary>
    ''' InitializeComponent creates the buttons, and the Handles clauses attach only once those
    ''' fields are assigned, so without this call no event is ever raised.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsbAdd.Click
        RaiseEvent CreateButtonClicked(e)
    End Sub

    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click
        RaiseEvent EditButtonClicked(e)
    End Sub

    Private Sub tsbRemove_Click(sender As Object, e As EventArgs) Handles tsbRemove.Click
        RaiseEvent RemoveButtonClicked(e)
    End Sub

    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        RaiseEvent PrintButtonClicked(e)
    End Sub

    Private Sub ParcelCreateButton_Click(sender As Object, e As EventArgs) Handles ParcelCreateButton.Click
        RaiseEvent ParcelCreateButtonClicked(e)
    End Sub

    ''' <summary>
    ''' The barcode button raises ParcelAddCodeButtonClicked and the modify button below raises
    ''' ParcelDisplayButtonClicked, so subscribe by event name, not by button name.
    ''' </summary>
    Private Sub ParcelBarcodeButton_Click(sender As Object, e As EventArgs) Handles ParcelBarcodeButton.Click
        RaiseEvent ParcelAddCodeButtonClicked(e)
    End Sub

    Private Sub ParcelModifyButton_Click(sender As Object, e As EventArgs) Handles ParcelModifyButton.Click
        RaiseEvent ParcelDisplayButtonClicked(e)
    End Sub
End Class
End Namespace
