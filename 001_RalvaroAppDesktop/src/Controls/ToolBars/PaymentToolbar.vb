' Turns a Windows Forms tool strip into a payment toolbar that reports each button click through
' its own named event. Each click handler re-raises the click as one toolbar event and passes the
' original EventArgs through unchanged. The form hosting the toolbar subscribes to these events
' rather than to the individual buttons.
Namespace Controls.ToolBars
Friend Class PaymentToolbar
    Inherits System.Windows.Forms.ToolStrip

    ''' <summary>
    ''' Every delegate here carries only the EventArgs, so a subscriber tells actions apart by which
    ''' event fired, not by a sender argument.
    ''' </summary>
    Public Delegate Sub CreateBankPaymentButtonClickedEventHandler(ByVal e As System.EventArgs)

    Public Event CreateBankPaymentButtonClicked As CreateBankPaymentButtonClickedEventHandler

    Delegate Sub CreateCashPaymentButtonClickedEventHandler(ByVal e As System.EventArgs)

    Public Event CreateCashPaymentButtonClicked As CreateCashPaymentButtonClickedEventHandler

    Delegate Sub EditButtonClickedEventHandler(ByVal e As System.EventArgs)

    Public Event EditButtonClicked As EditButtonClickedEventHandler

    Delegate Sub RemoveButtonClickedEventHandler(ByVal e As System.EventArgs)

    Public Event RemoveButtonClicked As RemoveButtonClickedEventHandler

    Delegate Sub BalanceButtonClickedEventHandler(ByVal e As System.EventArgs)

    Public Event BalanceButtonClicked As BalanceButtonClickedEventHandler

    Delegate Sub PairButtonClickedEventHandler(ByVal e As System.EventArgs)

    Public Event PairButtonClicked As PairButtonClickedEventHandler

    Delegate Sub NotPairButtonClickedEventHandler(ByVal e As System.EventArgs)

    Public Event NotPairButtonClicked As NotPairButtonClickedEventHandler

    Delegate Sub ImportButtonClickedEventHandler(ByVal e As System.EventArgs)

    Public Event ImportButtonClicked As ImportButtonClickedEventHandler

    ''' <summary>
    ''' The Handles clauses below attach when each WithEvents button field is assigned, so the
    ''' button setup has to run here before any click can reach a handler.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

    End Sub

    ''' <summary>
    ''' The sender button is dropped and e is forwarded as is; RaiseEvent does nothing when no one
    ''' has subscribed, so an unhandled click is silently ignored.
    ''' </summary>
    Private Sub AddBankButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddBankButton.Click

        RaiseEvent CreateBankPaymentButtonClicked(e)

    End Sub

    Private Sub AddCashButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddCashButton.Click

        RaiseEvent CreateCashPaymentButtonClicked(e)

    End Sub

    Private Sub tsbEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbEdit.Click

        RaiseEvent EditButtonClicked(e)

    End Sub

    Private Sub tsbRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbRemove.Click

        RaiseEvent RemoveButtonClicked(e)

    End Sub

    Private Sub tsbPair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPair.Click

        RaiseEvent PairButtonClicked(e)

    End Sub

    Private Sub tsbNotPair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNotPair.Click

        RaiseEvent NotPairButtonClicked(e)

    End Sub

    Private Sub tsbBalance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbBalance.Click

        RaiseEvent BalanceButtonClicked(e)

    End Sub

    ''' <summary>
    ''' The import click follows the same pass-through pattern as the other buttons.
    ''' </summary>
    Private Sub ImportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportButton.Click

        RaiseEvent ImportButtonClicked(e)

    End Sub

End Class
End Namespace
