' Registers MySQL with Entity Framework as the default connection factory, ADO.NET provider
' factory and provider services, and supplies its execution strategy.
Imports System.Data.Entity
Imports System.Data.Entity.Infrastructure
Imports MySql.Data.Entity
Imports MySql.Data.MySqlClient
Imports Ralvaro.Platform.Database

Public Class ContextConfiguration
  Inherits DbConfiguration
  Public Sub New()
    MyBase.New()

    SetDefaultConnectionFactory(New MySqlConnectionFactory())
    SetProviderFactory(MySqlProviderInvariantName.ProviderName, MySqlClientFactory.Instance)
    SetProviderServices(MySqlProviderInvariantName.ProviderName, _
                        New MySqlProviderServices())

    ' The lambda runs whenever EF asks for a strategy. While Context.SuspendExecutionStrategy is
    ' set, it gives the non-retrying default, which allows user-started transactions. Otherwise it
    ' gives MySqlExecutionStrategy.
    SetExecutionStrategy( _
       MySqlProviderInvariantName.ProviderName, _
       Function()
         Return If(Context.SuspendExecutionStrategy, _
           DirectCast(New DefaultExecutionStrategy(), IDbExecutionStrategy), _
           New MySqlExecutionStrategy())
       End Function)

  End Sub
End Class
