' Closes a bulk customer service record. It sets the record to the completion status from the
' first settings row, can mark each of its parcels as completed, tries to send the configured
' completion email and then adds a fixed history entry. A failed email only changes the returned
' status, so the status change and history entry still happen.
Imports Ralvaro.App.Desktop.Platform.Messaging
Imports Ralvaro.Model

Namespace Platform.Completion
Friend Class ServisCustomerBulkCompleter
    Implements ICompleter

    Private ReadOnly DB As Ralvaro.Platform.Database.Context
    Public Sub New(DB As Ralvaro.Platform.Database.Context)
        Me.DB = DB
    End Sub
    ''' <summary>
    ''' This is the ICompleter entry point. DirectCast throws InvalidCastException for any model
    ''' that is not a CustomerServisBulk.
    ''' </summary>
    Public Function Complete(Model As IExportable) As CompletionStatus Implements ICompleter.Complete
        Return Complete(DirectCast(Model, Ralvaro.Platform.Database.CustomerServisBulk))
    End Function
    Public Function Complete(Model As Ralvaro.Platform.Database.CustomerServisBulk) As CompletionStatus
        Dim Result = CompletionStatus.OK
        ' First throws when the settings table is empty, so at least one settings row must exist.
        Dim Setting = DB.Setting.First
        Model.ChangeStatus(Setting.ServisCustomerStatusComplete, DB)
        If Setting.ServisCustomerCompleteRemovePrints Then
            For Each Parcel In Model.ParcelCollection
                Parcel.IdStatus = ParcelStatusType.Completed
            Next
        End If

        Try
            If Setting.EmailTemplateServisCustomerBulkComplete IsNot Nothing Then
                EmailHelper.SendByTemplate(Model.Email, Model, Setting.EmailTemplateServisCustomerBulkComplete, DB)
            End If
        Catch ex As Exception
            ' Any exception from sending is caught here and becomes EmailFailed, so the history
            ' line below is still added.
            Result = CompletionStatus.EmailFailed
        End Try

        Model.AddHistory("Reklamace vyřízena", DB)
        Return Result
    End Function
End Class
End Namespace
