' Relays clicks on the product toolbar's buttons to whatever hosts it, as one named event per
' action. Each private handler is tied to one button by a Handles clause and only raises the
' matching public event, passing on the click's EventArgs but not the sender. The buttons
' themselves belong to the designer part of this partial class and are created in
' InitializeComponent.
Namespace Controls.ToolBars
Partial Class ProductToolBar

    ''' <summary>
    ''' InitializeComponent must run first, because it assigns the WithEvents buttons that the
    ''' Handles clauses below attach to; until then no click reaches these handlers.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Each event carries only the click's EventArgs, so a subscriber knows which action was asked
    ''' for from the event name alone.
    ''' </summary>
    Public Event CreateButtonClicked(ByVal e As EventArgs)
    Public Event CopyButtonClicked(ByVal e As EventArgs)
    Public Event EditButtonClicked(ByVal e As EventArgs)
    Public Event RemoveButtonClicked(ByVal e As EventArgs)
    Public Event ExportButtonClicked(ByVal e As EventArgs)
    Public Event MergeButtonClicked(ByVal e As EventArgs)
    Public Event PrintButtonClicked(ByVal e As EventArgs)
    Public Event SummaryButtonClicked(ByVal e As EventArgs)
    Public Event BuyCreateButtonClicked(ByVal e As EventArgs)
    Public Event BuyDisplayButtonClicked(ByVal e As EventArgs)
    Public Event SellCreateButtonClicked(ByVal e As EventArgs)
    Public Event SellDisplayButtonClicked(ByVal e As EventArgs)

    ''' <summary>
    ''' Unlike every other handler here, this one handles ButtonClick rather than Click.
    ''' </summary>
    Private Sub tsbAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbAdd.ButtonClick
        RaiseEvent CreateButtonClicked(e)
    End Sub


    Private Sub tsbCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbCopy.Click
        RaiseEvent CopyButtonClicked(e)
    End Sub

    Private Sub tsbEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEdit.Click
        RaiseEvent EditButtonClicked(e)
    End Sub

    Private Sub tsbRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRemove.Click
        RaiseEvent RemoveButtonClicked(e)
    End Sub

    Private Sub PrintButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintButton.Click
        RaiseEvent PrintButtonClicked(e)
    End Sub

    Private Sub tsbMerge_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbMerge.Click
        RaiseEvent MergeButtonClicked(e)
    End Sub

    Private Sub ExportButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportButton.Click
        RaiseEvent ExportButtonClicked(e)
    End Sub

    Private Sub SummaryButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SummaryButton.Click
        RaiseEvent SummaryButtonClicked(e)
    End Sub

    ''' <summary>
    ''' Create and display are separate events for both selling and buying, so a host can handle
    ''' each of the four on its own.
    ''' </summary>
    Private Sub SellCreateButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SellCreateButton.Click
        RaiseEvent SellCreateButtonClicked(e)
    End Sub
    Private Sub SellDisplayButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SellDisplayButton.Click
        RaiseEvent SellDisplayButtonClicked(e)
    End Sub

    Private Sub BuyCreateButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BuyCreateButton.Click
        RaiseEvent BuyCreateButtonClicked(e)
    End Sub

    Private Sub BuyDisplayButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BuyDisplayButton.Click
        RaiseEvent BuyDisplayButtonClicked(e)
    End Sub
End Class
End Namespace
