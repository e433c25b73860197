' Edits a shop's title and domain in a dialog by copying values between two text boxes and the
' ShopViewModel, which the caller must assign before the form loads. Loading fills the boxes, and
' OK writes them back before closing. Cancel and Escape close without writing. Enter and Escape
' reuse the toolbar buttons' click handlers.
Imports Ralvaro.App.Desktop.ViewModels.Integration

Namespace Forms.Shop
Friend Class ShopForm

    Public ViewModel As ViewModels.Integration.ShopViewModel

    Private Sub LoadView()
        With ViewModel
            Me.TitleTextBox.Text = .Title
            Me.DomainTextBox.Text = .Domain
        End With
    End Sub

    Private Sub ReloadView()
        ' Saving first keeps unsaved text box edits from being overwritten by the reload.
        Me.SaveView()
        Me.LoadView()
    End Sub

    Private Sub SaveView()
        With ViewModel
            .Title = Me.TitleTextBox.Text
            .Domain = Me.DomainTextBox.Text
        End With
    End Sub

    ''' <summary>
    ''' Načte formulář.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.LoadView()
    End Sub

    ''' <summary>
    ''' Provede akci dle zmáčknuté klávesy.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.tsbCancel.PerformClick()

            Case Keys.Enter
                Me.tsbOK.PerformClick()

        End Select

    End Sub

    ''' <summary>
    ''' Uloží zadaný údaj.
    ''' </summary>
    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        Me.SaveView()
        ' Setting DialogResult closes a modal dialog, telling the caller to read the updated view
        ' model.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Zruší zadávaný údaj.
    ''' </summary>
    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        ' No SaveView here, so the view model keeps its earlier values.
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
End Namespace
