' Edits relisting settings for an offer: listing as an auction, listing as buy-now, an optional
' listing date and an optional time interval. Callers push the date and interval in through
' write-only properties and learn of every edit only through the four change events. Each change
' event passes Nothing when its check box is cleared. Because the setters change the controls,
' they can raise those events too. The confirm and cancel buttons set the dialog result, and Enter
' and Escape trigger them.
Namespace Forms.Integration
Class IntegrationAukroOfferRelistingForm
    Implements IIntegrationAukroOfferRelistingForm

    Public Event AuctionListingChanged(ByVal value As Boolean) Implements IIntegrationAukroOfferRelistingForm.AuctionListingChanged
    Public Event BuyNowListingChanged(ByVal value As Boolean) Implements IIntegrationAukroOfferRelistingForm.BuyNowListingChanged
    Public Event ListingDateChanged(ByVal value As DateTime?) Implements IIntegrationAukroOfferRelistingForm.ListingDateChanged
    Public Event TimeIntervalChanged(ByVal value As TimeSpan?) Implements IIntegrationAukroOfferRelistingForm.TimeIntervalChanged

    Public WriteOnly Property ListingDate As DateTime? Implements IIntegrationAukroOfferRelistingForm.ListingDate
        Set(value As DateTime?)
            ' Checked is set before the picker value, so a CheckedChanged raised here reports the
            ' picker's old date, and the ValueChanged that follows then reports the new one.
            ListingDateCheckBox.Checked = value.HasValue
            ' A null date leaves the picker on today, so ticking the box later reports today's
            ' date.
            Me.ListingDatePicker.Value = If(value.HasValue, value.Value, DateTime.Today)
        End Set
    End Property

    Public WriteOnly Property TimeInterval As TimeSpan? Implements IIntegrationAukroOfferRelistingForm.TimeInterval
        Set(value As TimeSpan?)
            TimeIntervalCheckBox.Checked = value.HasValue
            ' The minutes are the span's whole minutes, hours included: 1 h 30 min 15 s shows as 90
            ' and 15. A negative span fails against the boxes' zero minimum.
            MinutesIntervalTextBox.Value = If(value.HasValue, Math.Truncate(value.Value.TotalMinutes), 0)
            ' Seconds is only the seconds component, 0 to 59, to pair with the total minutes
            ' above.
            SecondsIntervalTextBox.Value = If(value.HasValue, value.Value.Seconds, 0)
        End Set
    End Property

    Public WriteOnly Property TimeIntervalEnabled As Boolean Implements IIntegrationAukroOfferRelistingForm.TimeIntervalEnabled
        Set(value As Boolean)
            ' This only enables the check box itself; the minute and second boxes follow its
            ' Checked state, not this flag.
            TimeIntervalCheckBox.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' Enter and Escape go through the buttons' click handlers, so the keyboard and the mouse share
    ''' one path.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                'OK
                tsbOK.PerformClick()
            Case Keys.Escape
                'Cancel Button
                cmdCancel.PerformClick()
        End Select
    End Sub

    Private Sub ConfirmButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOK.Click
        ' Moving focus back makes the control being edited lose focus, so it can commit a typed
        ' value before the result is set.
        Me.ProcessTabKey(False)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ListingDateCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListingDateCheckBox.CheckedChanged
        ListingDatePicker.Enabled = ListingDateCheckBox.Checked
        ' The picker is enabled only while the box is checked, and the event carries its date only
        ' then.
        RaiseEvent ListingDateChanged(If(ListingDateCheckBox.Checked, New DateTime?(ListingDatePicker.Value), Nothing))
    End Sub

    Private Sub ListingDatePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListingDatePicker.ValueChanged
        RaiseEvent ListingDateChanged(If(ListingDateCheckBox.Checked, New DateTime?(Me.ListingDatePicker.Value), Nothing))
    End Sub


    Private Sub TimeIntervalCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimeIntervalCheckBox.CheckedChanged
        MinutesIntervalTextBox.Enabled = TimeIntervalCheckBox.Checked
        MinutesIntervalLabel.Enabled = TimeIntervalCheckBox.Checked
        SecondsIntervalTextBox.Enabled = TimeIntervalCheckBox.Checked
        SecondsIntervalLabel.Enabled = TimeIntervalCheckBox.Checked
        ' The span is rebuilt from both boxes, the reverse of the TimeInterval setter: 90 minutes
        ' and 15 seconds give 1 h 30 min 15 s.
        RaiseEvent TimeIntervalChanged(If(TimeIntervalCheckBox.Checked, _
            New TimeSpan?(New System.TimeSpan(0, Convert.ToInt32(MinutesIntervalTextBox.Value), Convert.ToInt32(SecondsIntervalTextBox.Value))), _
            Nothing))
    End Sub

    Private Sub MinutesIntervalTextBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinutesIntervalTextBox.ValueChanged
        ' Either box changing reports the whole interval, not just its own part.
        RaiseEvent TimeIntervalChanged(If(TimeIntervalCheckBox.Checked, New TimeSpan?(New System.TimeSpan(0, Convert.ToInt32(MinutesIntervalTextBox.Value), Convert.ToInt32(SecondsIntervalTextBox.Value))), Nothing))
    End Sub

    Private Sub SecondsIntervalTextBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondsIntervalTextBox.ValueChanged
        RaiseEvent TimeIntervalChanged(If(TimeIntervalCheckBox.Checked, New TimeSpan?(New System.TimeSpan(0, Convert.ToInt32(MinutesIntervalTextBox.Value), Convert.ToInt32(SecondsIntervalTextBox.Value))), Nothing))
    End Sub

    Private Sub AuctionCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles AuctionCheckBox.CheckedChanged
        ' The two listing kinds are independent: each toggle reports only its own box, and both
        ' may be on or off at once.
        RaiseEvent AuctionListingChanged(AuctionCheckBox.Checked)
    End Sub

    Private Sub BuyNowCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles BuyNowCheckBox.CheckedChanged
        RaiseEvent BuyNowListingChanged(BuyNowCheckBox.Checked)
    End Sub
End Class
End Namespace
