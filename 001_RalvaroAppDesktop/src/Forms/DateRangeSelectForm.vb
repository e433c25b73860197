' Lets the user pick a from/to date pair in a dialog. Load copies the shared ViewModel's dates
' into two pickers, and each picker's change handler limits the other so the range cannot invert.
' OK writes the pickers back to ViewModel. Cancel or Escape closes without touching ViewModel,
' which must be set before the form is shown.
Imports Ralvaro.App.Desktop.ViewModels

Namespace Forms
Public Class DateRangeSelectForm
    Public ViewModel As DateRangeViewModel

#Region "Methods"
    ''' <summary>
    ''' Only OK calls this, so a cancelled dialog leaves the ViewModel's dates unchanged.
    ''' </summary>
    Private Sub SaveView()
        With ViewModel
            .FromDate = FromDateTimePicker.Value
            .ToDate = ToDateTimePicker.Value
        End With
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
        With ViewModel
            FromDateTimePicker.Value = .FromDate
            ToDateTimePicker.Value = .ToDate
        End With
    End Sub

    Private Sub FromDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FromDateTimePicker.ValueChanged
        ' Keeps To at or after From. For example, choosing the 10th as From makes the 9th
        ' unselectable in To.
        ToDateTimePicker.MinDate = FromDateTimePicker.Value
    End Sub

    Private Sub ToDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToDateTimePicker.ValueChanged
        ' Mirror rule: From can never move past the current To date.
        FromDateTimePicker.MaxDate = ToDateTimePicker.Value
    End Sub
#End Region

End Class
End Namespace
