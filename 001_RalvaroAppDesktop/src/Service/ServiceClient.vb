' Exposes one shared service client, built from the ServiceUrl setting.
Imports Ralvaro.Service.Api.Client

Namespace Service
Public Class ServiceClient
    Public Shared ReadOnly Property Instance As New Global.Ralvaro.Service.Api.Client.ServiceClient(My.Settings.ServiceUrl)

End Class
End Namespace
