' A customer tool strip that turns clicks on its buttons into its own typed events. A host form
' can then subscribe to create, edit, remove, parcel, sale and CSV export actions without touching
' the buttons. Each Click handler simply raises one matching event and passes the original
' EventArgs on. The sender is dropped, so subscribers learn which action was requested only from
' which event fired.
Imports System.Windows.Forms

Namespace Controls.ToolBars
Friend Class CustomerToolBar
    Inherits ToolStrip

    ''' <summary>
    ''' Each delegate carries only the EventArgs, so a handler wired to several of these events
    ''' cannot tell from its arguments which one fired.
    ''' </summary>
    Public Delegate Sub CreateButtonClickedEventHandler(ByVal e As EventArgs)
    Public Delegate Sub EditButtonClickedEventHandler(ByVal e As EventArgs)
    Public Delegate Sub RemoveButtonClickedEventHandler(ByVal e As EventArgs)
    Public Delegate Sub ParcelCreateButtonClickedEventHandler(ByVal e As EventArgs)
    Public Delegate Sub ParcelDisplayButtonClickedEventHandler(ByVal e As EventArgs)
    Public Delegate Sub SellCreateButtonClickedEventHandler(ByVal e As EventArgs)
    Public Delegate Sub SellDisplayButtonClickedEventHandler(ByVal e As EventArgs)
    Public Delegate Sub ExportCsvButtonClickedEventHandler(ByVal e As EventArgs)
    Public Event CreateButtonClicked As CreateButtonClickedEventHandler
    Public Event EditButtonClicked As EditButtonClickedEventHandler
    Public Event RemoveButtonClicked As RemoveButtonClickedEventHandler
    Public Event ParcelCreateButtonClicked As ParcelCreateButtonClickedEventHandler
    Public Event ParcelDisplayButtonClicked As ParcelDisplayButtonClickedEventHandler
    Public Event SellCreateButtonClicked As SellCreateButtonClickedEventHandler
    Public Event SellDisplayButtonClicked As SellDisplayButtonClickedEventHandler
    Public Event ExportCsvButtonClicked As ExportCsvButtonClickedEventHandler

    Public Sub New()
        MyBase.New()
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

    Private Sub ParcelCreateButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ParcelCreateButton.Click
        RaiseEvent ParcelCreateButtonClicked(e)
    End Sub

    ''' <summary>
    ''' The modify button raises the display event, so subscribers to ParcelDisplayButtonClicked
    ''' receive this button's clicks.
    ''' </summary>
    Private Sub ParcelModifyButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ParcelModifyButton.Click
        RaiseEvent ParcelDisplayButtonClicked(e)
    End Sub

    Private Sub SellAddButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SellAddButton.Click
        RaiseEvent SellCreateButtonClicked(e)
    End Sub

    Private Sub SellDisplayButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SellDisplayButton.Click
        RaiseEvent SellDisplayButtonClicked(e)
    End Sub

    Private Sub ExportCsvButton_Click(sender As Object, e As EventArgs) Handles ExportCsvButton.Click
        RaiseEvent ExportCsvButtonClicked(e)
    End Sub
End Class
End Namespace
