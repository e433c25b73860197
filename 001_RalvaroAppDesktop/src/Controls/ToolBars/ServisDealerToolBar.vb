' Turns clicks on the seven toolbar buttons into the control's own events, so a host form
' subscribes to the toolbar instead of to individual buttons. Each handler raises exactly one
' event and passes on only the click's EventArgs, so subscribers never receive the inner button as
' sender.
Namespace Controls.ToolBars
Friend Class ServisDealerToolBar
    Public Event CreateButtonClicked(ByVal e As System.EventArgs)
    Public Event EditButtonClicked(ByVal e As System.EventArgs)
    Public Event RemoveButtonClicked(ByVal e As System.EventArgs)
    Public Event PrintButtonClicked(ByVal e As System.EventArgs)
    Public Event ParcelCreateButtonClicked(ByVal e As System.EventArgs)
    Public Event ParcelAddCodeButtonClicked(ByVal e As System.EventArgs)
    Public Event ParcelDisplayButtonClicked(ByVal e As System.EventArgs)

    ''' <summary>
    ''' Handles clauses take effect only when the button fields are assigned, so no event can be
    ''' raised before InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' Volání je vyžadováno návrhářem.
        InitializeComponent()

    End Sub

    Private Sub tsbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAdd.Click
		RaiseEvent CreateButtonClicked(e)
	End Sub

	Private Sub tsbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEdit.Click
		RaiseEvent EditButtonClicked(e)
	End Sub

	Private Sub tsbRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRemove.Click
		RaiseEvent RemoveButtonClicked(e)
	End Sub

	Private Sub tsbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrint.Click
		RaiseEvent PrintButtonClicked(e)
	End Sub

    ''' <summary>
    ''' The parcel buttons form a separate group and raise their own parcel-specific events.
    ''' </summary>
    Private Sub ParcelCreateButton_Click(sender As Object, e As EventArgs) Handles ParcelCreateButton.Click
        RaiseEvent ParcelCreateButtonClicked(e)
    End Sub

    ''' <summary>
    ''' The barcode button raises ParcelAddCodeButtonClicked, not an event named after the button.
    ''' </summary>
    Private Sub ParcelBarcodeButton_Click(sender As Object, e As EventArgs) Handles ParcelBarcodeButton.Click
        RaiseEvent ParcelAddCodeButtonClicked(e)
    End Sub

    ''' <summary>
    ''' The modify button raises ParcelDisplayButtonClicked, so subscribers should handle it under
    ''' that event name.
    ''' </summary>
    Private Sub ParcelModifyButton_Click(sender As Object, e As EventArgs) Handles ParcelModifyButton.Click
        RaiseEvent ParcelDisplayButtonClicked(e)
    End Sub
End Class
End Namespace
