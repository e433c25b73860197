Imports System.Data.Common
Imports System.Data.Entity.Infrastructure
Imports System.Linq.Expressions
Imports System.Reflection
Imports MySql.Data.Entity
Imports MySql.Data.MySqlClient

''' <summary>
''' The context as the program builds it (the platform's, whose entities complete the model), with
''' EF's MySQL provider and a fixed manifest token, so the model is built without a server. The view sets read the given rows when set; Invoke calls a private member.
''' </summary>
Friend Class TestContext
    Inherits Ralvaro.Platform.Database.Context

    ''' <summary>
    ''' EF accepts a DbConfiguration only before it first resolves one. The shared constructor sets
    ''' it before the first TestContext is built.
    ''' </summary>
    Shared Sub New()
        DbConfiguration.SetConfiguration(New Configuration())
    End Sub

    Public Sub New()
        ' The database name comes from RALVARO_DB_NAME when that variable is set. Otherwise the
        ' default name is used.
        MyBase.New("server=127.0.0.1;uid=root;database=" & If(Environment.GetEnvironmentVariable("RALVARO_DB_NAME"), "ralvaro_platform") & ";CharacterSet=utf8mb4")
    End Sub

    ''' <summary>
    ''' Each field left as Nothing makes its overriding property fall back to the base set from the
    ''' server. Tests assign a FakeSet to serve fixed rows instead.
    ''' </summary>
    Public Columns As DbSet(Of ViewColumn)
    Public Quantities As DbSet(Of Views.ProductQuantity)
    Public SellItems As DbSet(Of Views.ProductSellItemQuantityOngoing)

    Public Overrides Property ViewColumn As DbSet(Of ViewColumn)
        Get
            ' The getter prefers the test's set, but the setter writes only the base. A value
            ' assigned through the property therefore never hides a fake put in Columns.
            Return If(Columns, MyBase.ViewColumn)
        End Get
        Set(value As DbSet(Of ViewColumn))
            MyBase.ViewColumn = value
        End Set
    End Property

    Public Overrides Property ProductQuantityView As DbSet(Of Views.ProductQuantity)
        Get
            Return If(Quantities, MyBase.ProductQuantityView)
        End Get
        Set(value As DbSet(Of Views.ProductQuantity))
            MyBase.ProductQuantityView = value
        End Set
    End Property

    Public Overrides Property ProductSellItemQuantityOngoingView As DbSet(Of Views.ProductSellItemQuantityOngoing)
        Get
            Return If(SellItems, MyBase.ProductSellItemQuantityOngoingView)
        End Get
        Set(value As DbSet(Of Views.ProductSellItemQuantityOngoing))
            MyBase.ProductSellItemQuantityOngoingView = value
        End Set
    End Property

    ''' <summary>
    ''' The lookup runs on Context, not TestContext, for non-public instance methods, matched by
    ''' name only. TargetInvocationException is unwrapped so assertions see the method's own
    ''' exception.
    ''' </summary>
    Public Function Invoke(Name As String, ParamArray Arguments As Object()) As Object
        Try
            Return GetType(Context).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Me, Arguments)
        Catch e As TargetInvocationException
            Throw e.InnerException
        End Try
    End Function

    Private Class Configuration
        Inherits DbConfiguration
        Implements IManifestTokenResolver

        Public Sub New()
            SetDefaultConnectionFactory(New MySqlConnectionFactory())
            SetProviderFactory(MySqlProviderInvariantName.ProviderName, MySqlClientFactory.Instance)
            SetProviderServices(MySqlProviderInvariantName.ProviderName, New MySqlProviderServices())
            ' The context itself serves as resolver, answering with a fixed "5.7". EF then needs
            ' no open connection to learn the server version.
            SetManifestTokenResolver(Me)
        End Sub

        Public Function ResolveManifestToken(connection As DbConnection) As String Implements IManifestTokenResolver.ResolveManifestToken
            Return "5.7"
        End Function
    End Class
End Class

''' <summary>
''' A DbSet built without a context whose IQueryable is re-implemented over an array. LINQ written
''' against the context's sets therefore runs as LINQ to Objects on the given items.
''' </summary>
Friend Class FakeSet(Of T As Class)
    Inherits DbSet(Of T)
    Implements IQueryable(Of T)

    Private ReadOnly Data As IQueryable(Of T)

    Public Sub New(ParamArray Items As T())
        Data = Items.AsQueryable()
    End Sub

    Public Overrides Function AsNoTracking() As DbQuery(Of T)
        ' Returning itself keeps code that calls AsNoTracking querying the array instead of EF's
        ' tracking machinery.
        Return Me
    End Function

    Private ReadOnly Property ElementType As Type Implements IQueryable.ElementType
        Get
            Return Data.ElementType
        End Get
    End Property

    Private ReadOnly Property Expression As Expression Implements IQueryable.Expression
        Get
            Return Data.Expression
        End Get
    End Property

    Private ReadOnly Property Provider As IQueryProvider Implements IQueryable.Provider
        Get
            Return Data.Provider
        End Get
    End Property

    Private Function GetTypedEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
        Return Data.GetEnumerator()
    End Function

    Private Function GetPlainEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Data.GetEnumerator()
    End Function
End Class
