' Edits a list of view parameters in a grid dialog: Items passes straight through to Grid, Enter
' and Escape press the toolbar buttons, and OK commits the grid's edits before returning.
Imports Ralvaro.App.Desktop.Controls

Namespace Forms
Friend Class ParameterForm

	Public Property Items As IList(Of IViewParameter)
		Get
			Return Grid.Items
		End Get
		Set(value As IList(Of IViewParameter))
			Grid.Items = value
		End Set
	End Property

	Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
		Select Case e.KeyCode
			Case Keys.Enter
				tsbOK.PerformClick()
			Case Keys.Escape
				tsbCancel.PerformClick()
		End Select
	End Sub

	Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
		' Edits are saved before DialogResult is set, because setting it closes a modally shown
		' dialog.
		Grid.Save()
		Me.DialogResult = DialogResult.OK
	End Sub

	Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
		Me.DialogResult = DialogResult.Cancel
	End Sub
End Class
End Namespace
