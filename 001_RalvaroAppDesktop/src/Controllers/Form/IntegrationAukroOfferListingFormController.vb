Namespace Controllers.Form

    ''' <summary>
    ''' Shows the listing form and returns the chosen date and interval, or Nothing unless the
    ''' dialog ends with OK.
    ''' </summary>
    Class IntegrationAukroOfferListingFormController
        Implements WinFormToolkit.IFormController(Of IntegrationAukroOfferListingFormControllerResult, Boolean), IDisposable

        Private ListingDate As Date?
        Private TimeInterval As TimeSpan?

        Public Function ShowDialog(TimeIntervalEnabled As Boolean) As IntegrationAukroOfferListingFormControllerResult Implements WinFormToolkit.IFormController(Of IntegrationAukroOfferListingFormControllerResult, Boolean).ShowDialog
            Using Form As New Forms.Integration.IntegrationAukroOfferListingForm()
                Form.TimeIntervalEnabled = TimeIntervalEnabled
                ' Values are captured from change events while the form is open. The fields are
                ' reset on each call, so a value the form never reports stays Nothing.
                ListingDate = Nothing
                TimeInterval = Nothing
                AddHandler Form.ListingDateChanged, Sub(Value As Date?) ListingDate = Value
                AddHandler Form.TimeIntervalChanged, Sub(Value As TimeSpan?) TimeInterval = Value
                If Form.ShowDialog() = DialogResult.OK Then
                    Return New IntegrationAukroOfferListingFormControllerResult(ListingDate, TimeInterval)
                End If
            End Using
            Return Nothing
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
