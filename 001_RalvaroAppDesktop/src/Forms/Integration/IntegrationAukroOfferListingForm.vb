' Provides a dialog where the user can optionally set a listing date and a time interval of
' minutes and seconds, each switched on by its own checkbox. Values come in through write-only
' properties and go out through two events whose nullable argument is Nothing while the matching
' checkbox is cleared. Setting a property changes the checkbox and fields, so their change
' handlers can raise the events again for values that came from outside. Enter and Escape lead to
' the same handlers as the OK and Cancel buttons.
Namespace Forms.Integration

Partial Friend Class IntegrationAukroOfferListingForm
    Implements IIntegrationAukroOfferListingForm


#Region "Declarations"

#Region "Events"

    Public Event ListingDateChanged As IIntegrationAukroOfferListingForm.ListingDateChangedEventHandler Implements IIntegrationAukroOfferListingForm.ListingDateChanged

    Public Event TimeIntervalChanged As IIntegrationAukroOfferListingForm.TimeIntervalChangedEventHandler Implements IIntegrationAukroOfferListingForm.TimeIntervalChanged

#End Region

#End Region

#Region "Properties"

    Public WriteOnly Property ListingDate() As Date? Implements IIntegrationAukroOfferListingForm.ListingDate
        Set(value As Date?)
            ' The checkbox is set before the picker, so newly checking it first reports the
            ' picker's old date and then the new one once the picker changes.
            ListingDateCheckBox.Checked = value.HasValue
            ListingDatePicker.Value = If(value.HasValue, value.Value, Date.Today)
        End Set
    End Property

    Public WriteOnly Property TimeInterval() As TimeSpan? Implements IIntegrationAukroOfferListingForm.TimeInterval
        Set(value As TimeSpan?)
            TimeIntervalCheckBox.Checked = value.HasValue
            ' The minutes are the span's whole minutes, hours included: 1:30:15 sets 90 and 15, as
            ' the form reports them back.
            MinutesIntervalTextBox.Value = If(value.HasValue, Math.Truncate(value.Value.TotalMinutes), 0)
            ' Seconds is only the seconds component, 0 to 59, so the pair matches the TimeSpan the
            ' handlers rebuild.
            SecondsIntervalTextBox.Value = If(value.HasValue, value.Value.Seconds, 0)
        End Set
    End Property

    Public WriteOnly Property TimeIntervalEnabled() As Boolean Implements IIntegrationAukroOfferListingForm.TimeIntervalEnabled
        Set(value As Boolean)
            ' Only the checkbox is disabled; the minute and second fields keep following its
            ' Checked state.
            TimeIntervalCheckBox.Enabled = value
        End Set
    End Property

#End Region

#Region "Event methods"

#Region "Form events"

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                Me.tsbOK.PerformClick()
            Case Keys.Escape
                Me.cmdCancel.PerformClick()
        End Select

    End Sub

#End Region

#Region "Control events"

    Private Sub ConfirmButton_Click(sender As Object, e As EventArgs) Handles tsbOK.Click

        ' Moves focus off the current control so a value still being typed is committed and
        ' reported before the dialog closes.
        Me.ProcessTabKey(False)
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub ListingDateCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ListingDateCheckBox.CheckedChanged

        ListingDatePicker.Enabled = ListingDateCheckBox.Checked
        ' The CType keeps the If result nullable; a bare Nothing would turn into the default Date
        ' instead of an empty value.
        RaiseEvent ListingDateChanged(If(ListingDateCheckBox.Checked, Me.ListingDatePicker.Value, CType(Nothing, Date?)))

    End Sub

    Private Sub ListingDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles ListingDatePicker.ValueChanged

        If Me.ListingDateCheckBox.Checked Then RaiseEvent ListingDateChanged(Me.ListingDatePicker.Value)

    End Sub

    Private Sub TimeIntervalCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles TimeIntervalCheckBox.CheckedChanged

        Me.MinutesIntervalTextBox.Enabled = Me.TimeIntervalCheckBox.Checked
        Me.MinutesIntervalLabel.Enabled = Me.TimeIntervalCheckBox.Checked
        Me.SecondsIntervalTextBox.Enabled = Me.TimeIntervalCheckBox.Checked
        Me.SecondsIntervalLabel.Enabled = Me.TimeIntervalCheckBox.Checked
        ' Minutes above 59 carry into hours: 90 minutes and 15 seconds give 1:30:15.
        RaiseEvent TimeIntervalChanged(If(Me.TimeIntervalCheckBox.Checked, New TimeSpan(0, Convert.ToInt32(Me.MinutesIntervalTextBox.Value), Convert.ToInt32(Me.SecondsIntervalTextBox.Value)), CType(Nothing, TimeSpan?)))

    End Sub

    Private Sub MinutesIntervalTextBox_ValueChanged(sender As Object, e As EventArgs) Handles MinutesIntervalTextBox.ValueChanged

        ' Each field raises on its own, so changing both reports a mixed value first, such as new
        ' minutes with the old seconds.
        If Me.TimeIntervalCheckBox.Checked Then RaiseEvent TimeIntervalChanged(New TimeSpan(0, Convert.ToInt32(Me.MinutesIntervalTextBox.Value), Convert.ToInt32(Me.SecondsIntervalTextBox.Value)))

    End Sub

    Private Sub SecondsIntervalTextBox_ValueChanged(sender As Object, e As EventArgs) Handles SecondsIntervalTextBox.ValueChanged

        If Me.TimeIntervalCheckBox.Checked Then RaiseEvent TimeIntervalChanged(New TimeSpan(0, Convert.ToInt32(Me.MinutesIntervalTextBox.Value), Convert.ToInt32(Me.SecondsIntervalTextBox.Value)))

    End Sub

#End Region

#End Region

End Class

End Namespace
