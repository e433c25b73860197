' Edits a customer in a dialog. On Load, the bound CustomerViewModel fills the two address panels,
' the contact text boxes and the score image. OK copies only the address panels back into the view
' model and closes with DialogResult.OK. Contact fields reach a listener instead, through a change
' event that each text box raises on Validated. The parcel and sell buttons likewise only raise
' request events. ViewModel must be assigned before the form loads, because Load reads it straight
' away.
Imports Ralvaro.App.Desktop.ViewModels

Imports Ralvaro.App.Desktop.Adapters

Namespace Forms
Friend Class CustomerForm
    Implements IForm(Of CustomerViewModel)


    Public Event DicChanged(Sender As CustomerForm, Value As String)

    Public Event IcoChanged(Sender As CustomerForm, Value As String)

    Public Event MailChanged(Sender As CustomerForm, Value As String)

    Public Event Phone1Changed(Sender As CustomerForm, Value As String)

    Public Event Phone2Changed(Sender As CustomerForm, Value As String)

    Public Event ParcelCreateRequest(Sender As CustomerForm, e As EventArgs)

    Public Event ParcelModifyRequest(Sender As CustomerForm, e As EventArgs)

    Public Event SellRequest(Sender As CustomerForm, e As EventArgs)

    Public Property ViewModel As CustomerViewModel Implements IForm(Of CustomerViewModel).ViewModel

    ''' <summary>
    ''' Turns the integer score into the image shown on the score drop-down button.
    ''' </summary>
    Private ReadOnly ScoreViewModelAdapter As New CustomerScoreViewModelAdapter

    Private Sub LoadView()

        With ViewModel()

            InvAddressPanel.LoadViewModel(.InvoiceAddress)

            PostAddressPanel.LoadViewModel(.PostageAddress)

            txtEmail.Text = .Email

            txtPhone1.Text = .Phone1

            txtPhone2.Text = .Phone2

            txtIco.Text = .Ico

            txtDic.Text = .Dic

        End With

        LoadViewScore()

    End Sub

    ''' <summary>
    ''' Runs once after the initial load and again after each score menu pick, so the button image
    ''' follows ViewModel.Score.
    ''' </summary>
    Private Sub LoadViewScore()

        ScoreDropDownButton.Image = ScoreViewModelAdapter.GetViewModel(ViewModel().Score)

    End Sub

    Private Sub SaveView()

        With ViewModel()

            .InvoiceAddress = InvAddressPanel.SaveViewModel

            .PostageAddress = PostAddressPanel.SaveViewModel

        End With

    End Sub

    ''' <summary>
    ''' Enter and Escape go through PerformClick on the toolbar buttons, so keyboard and mouse share
    ''' one OK path and one Cancel path.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.Enter

                tsbOK.PerformClick()

            Case Keys.Escape

                tsbCancel.PerformClick()

        End Select

    End Sub

    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click

        DialogResult = DialogResult.Cancel

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LoadView()

    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click

        ' Moving focus off the active text box makes it validate, so its change event fires before
        ' the dialog closes with the last typed value.
        ProcessTabKey(False)

        SaveView()

        DialogResult = DialogResult.OK

    End Sub

    Private Sub tsbCopy_Click(sender As Object, e As EventArgs) Handles tsbCopy.Click

        ' Copying happens only while the first control on the invoice tab is enabled. It copies
        ' from the visible tab to the hidden one, so with the invoice tab selected the postage
        ' panel is overwritten.
        If tpInvAddress.Controls.Item(0).Enabled Then

            If tpInvAddress Is tcAddress.SelectedTab Then

                PostAddressPanel.LoadViewModel(InvAddressPanel.SaveViewModel)

            Else

                InvAddressPanel.LoadViewModel(PostAddressPanel.SaveViewModel)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Raised on Validated rather than on each keystroke, so listeners get the finished text once
    ''' focus leaves the box.
    ''' </summary>
    Private Sub txtDic_Validated(sender As Object, e As EventArgs) Handles txtDic.Validated

        RaiseEvent DicChanged(Me, txtDic.Text)

    End Sub

    Private Sub txtEmail_Validated(sender As Object, e As EventArgs) Handles txtEmail.Validated

        RaiseEvent MailChanged(Me, txtEmail.Text)

    End Sub

    Private Sub txtIco_Validated(sender As Object, e As EventArgs) Handles txtIco.Validated

        RaiseEvent IcoChanged(Me, txtIco.Text)

    End Sub

    Private Sub txtPhone1_Validated(sender As Object, e As EventArgs) Handles txtPhone1.Validated

        RaiseEvent Phone1Changed(Me, txtPhone1.Text)

    End Sub

    Private Sub txtPhone2_Validated(sender As Object, e As EventArgs) Handles txtPhone2.Validated

        RaiseEvent Phone2Changed(Me, txtPhone2.Text)

    End Sub


    Private Sub ParcelCreateButton_Click(sender As Object, e As EventArgs) Handles ParcelCreateButton.Click

        RaiseEvent ParcelCreateRequest(Me, e)

    End Sub

    Private Sub ParcelModifyButton_Click(sender As Object, e As EventArgs) Handles ParcelModifyButton.Click

        RaiseEvent ParcelModifyRequest(Me, e)

    End Sub

    Private Sub ScoreMenuItem_Click(sender As Object, e As EventArgs) Handles NegativeScoreMenuItem.Click, PositiveScoreMenuItem.Click, NeutralScoreMenuItem.Click

        ' The score comes from the clicked item's Tag text, which must parse as an integer.
        ' Integer.Parse throws on non-numeric text, and a missing Tag fails on ToString.
        ViewModel().Score = Integer.Parse(CType(sender, ToolStripMenuItem).Tag.ToString)

        LoadViewScore()

    End Sub

    Private Sub SellButton_Click(sender As Object, e As EventArgs) Handles SellButton.Click

        RaiseEvent SellRequest(Me, e)

    End Sub

End Class
End Namespace
