' Asks the remote service to update sales only when an online email setting exists, and logs any
' exception instead of rethrowing it.
Imports Ralvaro.App.Desktop.Database
Imports Ralvaro.Service.Client

Namespace Service.Entity

    Friend Class SellActionTriggerServiceAdapter

        Private Sub New()
        End Sub

        Public Shared Async Function PingAsync() As System.Threading.Tasks.Task

            ' An empty or missing email setting ends the call before any service work.
            If String.IsNullOrEmpty(My.Settings.DBOnlineEmail) Then
                Return
            End If

            Try

                Await ServiceClient.Instance.UpdateSellAsync()


            Catch ex As Exception

                Loggify.Logger.LogException(ex)

            End Try

        End Function

    End Class

End Namespace
