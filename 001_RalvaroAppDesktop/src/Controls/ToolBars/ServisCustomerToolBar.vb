' Wraps a Windows Forms tool strip so that clicks on its buttons become the toolbar's own events,
' which lets a hosting form respond to customer and parcel actions without reaching into the
' buttons. Each click handler re-raises one matching event and passes the original EventArgs
' through unchanged, dropping the sender.
Namespace Controls.ToolBars
Friend Class ServisCustomerToolBar
    Inherits System.Windows.Forms.ToolStrip

    ''' <summary>
    ''' InitializeComponent creates the buttons, and the Handles clauses below attach only once
    ''' those button fields are assigned, so without this call no event would ever be raised.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Events & Delegates "

    ''' <summary>
    ''' Subscribers receive only the EventArgs, so the event they subscribe to is the only way to
    ''' tell which button was clicked.
    ''' </summary>
    Public Event CreateButtonClicked(ByVal e As EventArgs)
    Public Event EditButtonClicked(ByVal e As EventArgs)
    Public Event RemoveButtonClicked(ByVal e As EventArgs)
    Public Event CompletionButtonClicked(ByVal e As EventArgs)
    Public Event ExportButtonClicked(ByVal e As EventArgs)
    Public Event MailButtonClicked(ByVal e As EventArgs)
    Public Event PrintButtonClicked(ByVal e As EventArgs)

    Public Event ParcelCreateButtonClicked(ByVal e As EventArgs)
    Public Event ParcelAddCodeButtonClicked(ByVal e As EventArgs)
    Public Event ParcelDisplayButtonClicked(ByVal e As EventArgs)

#End Region

#Region " GUI "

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
    ''' The email button raises MailButtonClicked.
    ''' </summary>
    Private Sub tsbEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEmail.Click
        RaiseEvent MailButtonClicked(e)
    End Sub

    Private Sub tsbComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbComplete.Click
        RaiseEvent CompletionButtonClicked(e)
    End Sub

    Private Sub tsbExportCsv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportCsv.Click
        RaiseEvent ExportButtonClicked(e)
    End Sub

    Private Sub ParcelCreateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParcelCreateButton.Click
        RaiseEvent ParcelCreateButtonClicked(e)
    End Sub

    ''' <summary>
    ''' The barcode button raises ParcelAddCodeButtonClicked.
    ''' </summary>
    Private Sub ParcelBarcodeButton_Click(sender As Object, e As EventArgs) Handles ParcelBarcodeButton.Click
        RaiseEvent ParcelAddCodeButtonClicked(e)
    End Sub

    ''' <summary>
    ''' The modify button raises ParcelDisplayButtonClicked, so handlers of that event run when this
    ''' button is clicked.
    ''' </summary>
    Private Sub ParcelModifyButton_Click(sender As Object, e As EventArgs) Handles ParcelModifyButton.Click
        RaiseEvent ParcelDisplayButtonClicked(e)
    End Sub

#End Region

End Class
End Namespace
