' Finishes an order. It sets the completion status that matches the payment kind, can mark its
' parcels ready to send, sends the completion email and records a history entry. Every choice
' comes from the first Setting row, read through the shared Context. A failed email does not stop
' the remaining steps; it only changes the returned status to EmailFailed.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Platform.Completion

    ''' <summary>
    ''' Completes <see cref="Sell"/>.
    ''' </summary>
    Friend Class OrderCompleter
        Implements ICompleter

        Private ReadOnly DB As Ralvaro.Platform.Database.Context

        Sub New(DB As Ralvaro.Platform.Database.Context)
            Me.DB = DB
        End Sub

        ''' <inheritdoc cref="ICompleter.Complete"/>
        Public Function Complete(Model As IExportable) As CompletionStatus Implements ICompleter.Complete
            ' The cast throws if the model is not a Sell.
            Return Complete(CType(Model, Sell))
        End Function

        ''' <inheritdoc cref="ICompleter.Complete"/>
        Private Function Complete(Model As Sell) As CompletionStatus
            Dim Result As CompletionStatus = CompletionStatus.OK
            Dim Setting As Setting = DB.Setting.First

            ' Payment ids other than 1 and 2 leave the status unchanged.
            Select Case Model.IdPayment
                Case 1
                    Model.ChangeStatus(Setting.OrderStatusCompletePrePay, DB)
                Case 2
                    Model.ChangeStatus(Setting.OrderStatusCompletePostPay, DB)
            End Select

            If Setting.OrderCompleteParcel Then
                For Each Parcel As Parcel In Model.ParcelCollection()
                    Parcel.IdStatus = ParcelStatusType.ReadyToSend
                Next
            End If

            Try
                If Setting.EmailTemplateOrderComplete IsNot Nothing Then
                    Messaging.EmailHelper.SendByTemplate(Model.Email, Model, Setting.EmailTemplateOrderComplete, DB)
                End If
            Catch ex As Exception
                Result = CompletionStatus.EmailFailed
            End Try

            ' The history entry is added even when the email failed.
            Model.AddHistory("Objednávka vyřízena", DB)

            Return Result
        End Function

    End Class

End Namespace
