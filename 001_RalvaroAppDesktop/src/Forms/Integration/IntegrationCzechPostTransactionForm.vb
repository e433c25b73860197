' Shows a dialog for choosing a transmission date and a transmission-end flag, starting from the
' values in ViewModel. The form never writes back to ViewModel; it reports choices only through
' its two events, so a listener has to subscribe before the form is shown. The date is raised when
' the picker is validated and again on confirm, while the flag is raised on every checkbox change.
' Enter and Escape act as the OK and Cancel buttons.
Option Strict On
Option Explicit On
Option Infer On

Imports Ralvaro.Framework.Forms
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.ViewModels.Integration

Namespace Forms.Integration
Friend Class IntegrationCzechPostTransactionForm
	Implements IForm(Of CzechPostTransactionViewModel)

	Public Event TransmissionEndChanged(ByVal Value As Boolean)
	Public Event TransmissionDateChanged(ByVal Value As Date)

	Public Property ViewModel() As CzechPostTransactionViewModel _
		Implements IForm(Of CzechPostTransactionViewModel).ViewModel

	Private Sub IntegrationCzechPostTransactionForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		' MinDate is set before Value, so a stored date earlier than today makes the picker reject
		' the assignment. Setting these values during load fires ValueChanged and, when the flag
		' differs from the checkbox, TransmissionEndChanged.
		TransmissionDatePicker.MinDate = Date.Today
		TransmissionDatePicker.Value = ViewModel.TransmissionDate
		TransmissionEndCheckBox.Checked = ViewModel.TransmissionEnd
	End Sub

	Private Sub TransmissionDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles TransmissionDatePicker.ValueChanged
		Dim DayName As String = GetDayName(TransmissionDatePicker.Value)
		DayLabel.Text = If(DayName IsNot Nothing, $"({DayName})", Nothing)
	End Sub

	Private Sub TransmissionDatePicker_Validated(sender As Object, e As EventArgs) Handles TransmissionDatePicker.Validated
		RaiseEvent TransmissionDateChanged(TransmissionDatePicker.Value)
	End Sub

	Private Function GetDayName(ByVal Value As Date) As String
		' Date equality includes the time of day, so only a midnight value matches today or
		' tomorrow; any other date gets the current culture's weekday name.
		If Value = Date.Today Then
			GetDayName = "dnes"
		ElseIf Value = Date.Today.AddDays(+1) Then
			GetDayName = "zítra"
		Else
			GetDayName = Globalization.DateTimeFormatInfo.CurrentInfo.GetDayName(Value.DayOfWeek)
		End If
	End Function

	Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
		Select Case e.KeyCode
			Case Keys.Enter
				tsbOK.PerformClick()
			Case Keys.Escape
				cmdCancel.PerformClick()
		End Select
	End Sub

	Private Sub ConfirmButton_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
		' Moving focus off the date picker makes its Validated event fire when another control can
		' take focus; TransmissionDateChanged is also raised here so the chosen date is reported
		' before the dialog closes even when the picker is the only focusable control.
		ProcessTabKey(False)
		RaiseEvent TransmissionDateChanged(TransmissionDatePicker.Value)
		' Setting DialogResult closes a modal dialog.
		Me.DialogResult = DialogResult.OK
	End Sub

	Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
		Me.DialogResult = DialogResult.Cancel
	End Sub

	Private Sub TransmissionEndCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles TransmissionEndCheckBox.CheckedChanged
		RaiseEvent TransmissionEndChanged(TransmissionEndCheckBox.Checked)
	End Sub

End Class
End Namespace
