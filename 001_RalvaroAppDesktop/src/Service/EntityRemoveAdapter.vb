' Picks how entities of a model type are removed: through a local database handler when no online
' email is configured, otherwise through the shared service client. Callers get an
' IEntityRemoveAdapter from Resolve and pass key collections to Remove without knowing which path
' runs.
Imports Ralvaro.Platform
Imports Ralvaro.App.Desktop.Database
Imports Ralvaro.Service.Client

Namespace Service

    Friend Class EntityRemoveAdapterResolver

        Public Shared Function Resolve(Of TModel As Class)() As IEntityRemoveAdapter

            ' Unlike the sales ping, a whitespace-only email also counts as unset here.
            Return If(String.IsNullOrWhiteSpace(My.Settings.DBOnlineEmail),
                       DirectCast(New EntityRemoveContextAdapter(Of TModel)(SettingProvider.GetSetting()), IEntityRemoveAdapter),
                       New EntityRemoveServiceAdapter(Of TModel)(ServiceClient.Instance)
                       )

        End Function

    End Class

    Friend Class EntityRemoveContextAdapter(Of TModel As Class)
        Implements IEntityRemoveAdapter

        Private ReadOnly Handler As EntityRemoveHandler

        Public Sub New(Setting As Global.Ralvaro.Database.Setting)

            Handler = New EntityRemoveHandler(Setting)

        End Sub

        Public Sub Remove(KeyCollection As IEnumerable(Of Object())) Implements IEntityRemoveAdapter.Remove

            Handler.Remove(Of TModel)(KeyCollection)

        End Sub

    End Class

End Namespace
