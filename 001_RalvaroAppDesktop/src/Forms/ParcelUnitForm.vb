' Edits a parcel unit in a dialog that hands most of the work to UnitPanel. Load shows or hides
' the product header fields and passes ViewModel to the panel. OK replaces ViewModel with the
' object that UnitPanel.SaveView returns. Load reads ViewModel directly, so callers must assign it
' before showing the form. Enter and Escape trigger the OK and Cancel buttons.
Imports Ralvaro.App.Desktop.ViewModels.Parcel
Imports Task

Namespace Forms
Friend Class ParcelUnitForm : Implements IForm(Of Ralvaro.App.Desktop.ViewModels.Parcel.UnitViewModel)

#Region "Members"
    Public Property ViewModel As UnitViewModel Implements IForm(Of Ralvaro.App.Desktop.ViewModels.Parcel.UnitViewModel).ViewModel
#End Region

#Region "Methods"
    Private Sub SaveView()
        ' Replaces the property with whatever the panel returns, so callers should read ViewModel
        ' back after an OK result.
        ViewModel = UnitPanel.SaveView()
    End Sub
#End Region

#Region "Event Handlers"
    Private Sub tsbOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbOK.Click
        SaveView()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The header appears when either title is non-empty. When both are empty, the four header
        ' controls are hidden and the form shrinks by 45 pixels to close the gap.
        If ViewModel.ProductParcelTitle <> String.Empty OrElse ViewModel.ProductTitle <> String.Empty Then
            ProductTitleTextBox.Text = Me.ViewModel.ProductTitle
            ProductParcelTitleTextBox.Text = Me.ViewModel.ProductParcelTitle
        Else
            ProductTitleLabel.Visible = False
            ProductTitleTextBox.Visible = False
            ProductParcelTitleLabel.Visible = False
            ProductParcelTitleTextBox.Visible = False
            Me.Size = New Size(Size.Width, Size.Height - 45)
        End If

        UnitPanel.LoadView(ViewModel)
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' This is done on Shown rather than Load because focus takes effect only once the form is
        ' visible.
        UnitPanel.CodeTextBox.Focus()
    End Sub
#End Region

End Class
End Namespace
