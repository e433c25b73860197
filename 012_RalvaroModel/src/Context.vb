Imports System.Data.Entity
Imports System.Data.Entity.Infrastructure
Imports System.Data.OleDb
Imports System.Linq.Expressions
Imports MySql.Data.MySqlClient

''' <summary>
''' Entity Framework context whose connection is used as a MySqlConnection for raw SQL. It exposes
''' the entity sets, configures column types and relationships, and keeps a stack of change-tracker
''' snapshots so pending edits can be rolled back. It also builds SELECT and COUNT queries over the
''' view_ database views and computes a client-side availability column for sells.
''' </summary>
Public Class Context
    Inherits DbContext

    ''' <summary>
    ''' Snapshot of one tracked entity: the entity object itself, a copy of its current values, and
    ''' the state it had when StoreChanges ran. Value stays Nothing for entries that were Deleted.
    ''' </summary>
    Private Class EntryState
        Public Property Entry As Object
        Public Property Value As DbPropertyValues
        Public Property State As EntityState

        Public Sub New(Entry As Object, Value As DbPropertyValues, State As EntityState)
            Me.Entry = Entry
            Me.Value = Value
            Me.State = State
        End Sub
    End Class

#Region "View"
    ''' <summary>
    ''' Table names follow these entity type names exactly, because OnModelCreating removes the
    ''' pluralizing convention.
    ''' </summary>
    Public Overridable Property BankAccount() As DbSet(Of BankAccount)
    Public Overridable Property InvoicePrefix() As DbSet(Of InvoicePrefix)
    Public Overridable Property Log() As DbSet(Of Log)
    Public Overridable Property Notification() As DbSet(Of Notification)
    Public Overridable Property ProductParcel() As DbSet(Of ProductParcel)
    Public Overridable Property ProductSerialCompose() As DbSet(Of ProductSerialCompose)
    Public Overridable Property SellHistory() As DbSet(Of SellHistory)
    Public Overridable Property ServisCustomerStatus() As DbSet(Of ServisCustomerStatus)
    Public Overridable Property ServisDealerStatus() As DbSet(Of ServisDealerStatus)
    Public Overridable Property Template() As DbSet(Of Template)
    Public Overridable Property TemplateCsv() As DbSet(Of TemplateCsv)
    Public Overridable Property TemplateEmail() As DbSet(Of TemplateEmail)
    Public Overridable Property TemplateXslt() As DbSet(Of TemplateXslt)
    Public Overridable Property Vat() As DbSet(Of Vat)
    Public Overridable Property View() As DbSet(Of View)
    Public Overridable Property ViewColumn() As DbSet(Of ViewColumn)
    Public Overridable Property ViewColumnUser() As DbSet(Of ViewColumnUser)
    Public Overridable Property ViewFilter() As DbSet(Of ViewFilter)

    Public Overridable Property IntegrationXml() As DbSet(Of IntegrationXml)
    Public Overridable Property IntegrationXmlCustomer() As DbSet(Of IntegrationXmlCustomer)
    Public Overridable Property IntegrationXmlOrder() As DbSet(Of IntegrationXmlOrder)

    ''' <summary>
    ''' These two sets map the view types in the Views namespace; the code below reads them only
    ''' with AsNoTracking.
    ''' </summary>
    Public Overridable Property ProductQuantityView() As DbSet(Of Views.ProductQuantity)
    Public Overridable Property ProductSellItemQuantityOngoingView() As DbSet(Of Views.ProductSellItemQuantityOngoing)
#End Region

    ''' <summary>
    ''' The string is passed straight to DbContext, so it may be either a full connection string or
    ''' a configured connection name.
    ''' </summary>
    Public Sub New(ConnectionString As String)
        MyBase.New(ConnectionString)
    End Sub

#Region "Initialize"
    ''' <summary>
    ''' Every fluent call here runs before Entity Framework builds the model. IsUnicode(False) maps
    ''' the listed string properties to non-Unicode column types.
    ''' </summary>
    Protected Overrides Sub OnModelCreating(modelBuilder As DbModelBuilder)
        ' Without this, Entity Framework would look for pluralised table names such as
        ' SellHistories instead of SellHistory.
        modelBuilder.Conventions.Remove(Of ModelConfiguration.Conventions.PluralizingTableNameConvention)()
        modelBuilder.Entity(Of SellHistory)().Property(Function(e) e.Message).IsUnicode(False)
        modelBuilder.Entity(Of ProductUnitBase)().Property(Function(e) e.Value).IsUnicode(False)
        modelBuilder.Entity(Of ProductUnitBase)().Property(Function(e) e.Package).IsUnicode(False)
        modelBuilder.Entity(Of ProductUnitBase)().Property(Function(e) e.Note).IsUnicode(False)
        modelBuilder.Entity(Of ProductSerialUsageBase)().Property(Function(e) e.Package).IsUnicode(False)
        modelBuilder.Entity(Of ProductSerialUsageBase)().Property(Function(e) e.Note).IsUnicode(False)

        InitializeCustomer(modelBuilder)
        InitializeOrder(modelBuilder)
        InitializeProduct(modelBuilder)
        InitializeProductUnit(modelBuilder)
        InitializeProductSerialCompose(modelBuilder)
        InitializeServisCustomer(modelBuilder)
        InitializeServisDealer(modelBuilder)
        InitializeShopXmlAccount(modelBuilder)
        InitializeShopXmlCustomer(modelBuilder)
        InitializeShopXmlOrder(modelBuilder)
        InitializeTemplateEmail(modelBuilder)
        InitializeView(modelBuilder)
        InitializeViewColumn(modelBuilder)
    End Sub

    Private Sub InitializeCustomer(modelBuilder As DbModelBuilder)
        ' Optional relationship: IdCustomer may be null, so an integration customer row can exist
        ' with no linked customer.
        modelBuilder.Entity(Of CustomerBase) _
            .HasMany(Function(e) e.ShopXmlCustomer).WithOptional(Function(e) e.Customer).HasForeignKey(Function(e) e.IdCustomer)
    End Sub

    Private Sub InitializeOrder(modelBuilder As DbModelBuilder)
        ' Each history row must belong to a sell through IdOrder, whereas integration orders below
        ' may have no sell.
        modelBuilder.Entity(Of SellBase) _
            .HasMany(Function(e) e.History).WithRequired(Function(e) e.Sell).HasForeignKey(Function(e) e.IdOrder)

        modelBuilder.Entity(Of SellBase) _
            .HasMany(Function(e) e.ShopXmlOrder).WithOptional(Function(e) e.Sell).HasForeignKey(Function(e) e.IdOrder)
    End Sub

    Private Sub InitializeProduct(modelBuilder As DbModelBuilder)
        ' Cascade is explicitly on, so deleting a product also deletes its parcel rows in the
        ' database.
        modelBuilder.Entity(Of ProductBase) _
            .HasMany(Function(e) e.ParcelCollection) _
            .WithRequired(Function(e) e.Product) _
            .HasForeignKey(Function(e) e.IdProduct) _
            .WillCascadeOnDelete(True)

        modelBuilder.Entity(Of ProductBase) _
            .HasMany(Function(e) e.ProductSerialCompose) _
            .WithRequired(Function(e) e.Product) _
            .HasForeignKey(Function(e) e.IdProduct)

        ' A product is linked to servis customer records through two separate foreign keys,
        ' IdProductIn and IdProductOut. The same product can therefore appear as both incoming and
        ' outgoing; the dealer mappings below mirror this.
        modelBuilder.Entity(Of ProductBase) _
            .HasMany(Function(e) e.ServisCustomerProductIn).WithOptional(Function(e) e.IncomingProduct).HasForeignKey(Function(e) e.IdProductIn)

        modelBuilder.Entity(Of ProductBase) _
            .HasMany(Function(e) e.ServisCustomerProductOut).WithOptional(Function(e) e.OutgoingProduct).HasForeignKey(Function(e) e.IdProductOut)

        modelBuilder.Entity(Of ProductBase) _
            .HasMany(Function(e) e.ServisDealerProductIn).WithOptional(Function(e) e.IncomingProduct).HasForeignKey(Function(e) e.IdProductIn)

        modelBuilder.Entity(Of ProductBase) _
            .HasMany(Function(e) e.ServisDealerProductOut).WithOptional(Function(e) e.OutgoingProduct).HasForeignKey(Function(e) e.IdProductOut)
    End Sub

    Private Sub InitializeProductSerialCompose(modelBuilder As DbModelBuilder)
        modelBuilder.Entity(Of ProductSerialCompose) _
            .Property(Function(x) x.Title).IsUnicode(False)
    End Sub

    Private Sub InitializeProductUnit(modelBuilder As DbModelBuilder)
        ' Here the unit is reached from ProductSerialCompose through the navigation named Serial,
        ' using IdUnit as the key.
        modelBuilder.Entity(Of ProductUnitBase) _
            .HasMany(Function(e) e.ProductSerialCompose) _
            .WithRequired(Function(e) e.Serial) _
            .HasForeignKey(Function(e) e.IdUnit)
    End Sub

    Private Sub InitializeServisCustomer(modelBuilder As DbModelBuilder)
        ' WillCascadeOnDelete() with no argument turns cascade on. Deleting a servis customer
        ' record therefore removes the serial usage rows that point to it, even though the foreign
        ' key itself is optional.
        modelBuilder.Entity(Of ServisCustomerBase) _
            .HasMany(Function(e) e.ProductSerialUsageIn).WithOptional(Function(e) e.ServisCustomerItemIn).HasForeignKey(Function(e) e.IdServisCustomerItemIn).WillCascadeOnDelete()

        modelBuilder.Entity(Of ServisCustomerBase) _
            .HasMany(Function(e) e.ProductSerialUsageOut).WithOptional(Function(e) e.ServisCustomerItemOut).HasForeignKey(Function(e) e.IdServisCustomerItemOut).WillCascadeOnDelete()
    End Sub

    Private Sub InitializeServisDealer(modelBuilder As DbModelBuilder)
        modelBuilder.Entity(Of ServisDealerBase) _
            .HasMany(Function(e) e.ProductSerialUsageOut).WithOptional(Function(e) e.ServisDealerItemOut).HasForeignKey(Function(e) e.IdServisDealerItemOut).WillCascadeOnDelete()

        modelBuilder.Entity(Of ServisDealerBase) _
            .HasMany(Function(e) e.ProductSerialUsageIn).WithOptional(Function(e) e.ServisDealerItemIn).HasForeignKey(Function(e) e.IdServisDealerItemIn).WillCascadeOnDelete()
    End Sub

    Private Sub InitializeShopXmlAccount(modelBuilder As DbModelBuilder)
        modelBuilder.Entity(Of IntegrationXml) _
            .Property(Function(e) e.Title).IsUnicode(False)

        modelBuilder.Entity(Of IntegrationXml) _
            .HasMany(Function(e) e.ShopXmlCustomer).WithRequired(Function(e) e.Account).HasForeignKey(Function(e) e.IdAccount)

        modelBuilder.Entity(Of IntegrationXml) _
            .HasMany(Function(e) e.ShopXmlOrder).WithRequired(Function(e) e.Account).HasForeignKey(Function(e) e.IdAccount)
    End Sub

    Private Sub InitializeShopXmlCustomer(modelBuilder As DbModelBuilder)
        modelBuilder.Entity(Of IntegrationXmlCustomer) _
            .Property(Function(e) e.Hash).IsUnicode(False)
    End Sub

    Private Sub InitializeShopXmlOrder(modelBuilder As DbModelBuilder)
        ' The Id key of integration orders is a string property, mapped as non-Unicode.
        modelBuilder.Entity(Of IntegrationXmlOrder).Property(Function(e) e.Id).IsUnicode(False)
    End Sub

    Private Sub InitializeTemplateEmail(modelBuilder As DbModelBuilder)
        modelBuilder.Entity(Of TemplateEmail) _
            .Property(Function(e) e.Subject).IsUnicode(False)
    End Sub

    Private Sub InitializeView(modelBuilder As DbModelBuilder)
        ' Templates point to their view through Scope rather than an IdView column. Cascade is
        ' explicitly off, so the database will not remove templates when their view is deleted.
        modelBuilder.Entity(Of View) _
            .HasMany(Function(e) e.Template).WithRequired(Function(e) e.View).HasForeignKey(Function(e) e.Scope).WillCascadeOnDelete(False)

        modelBuilder.Entity(Of View) _
            .HasMany(Function(e) e.ViewColumn).WithRequired(Function(e) e.View).HasForeignKey(Function(e) e.IdView)

        ' No inverse navigation or key is named here, so the ViewFilter side is completed by
        ' Entity Framework conventions.
        modelBuilder.Entity(Of View) _
            .HasMany(Function(e) e.ViewFilter)
    End Sub

    Private Sub InitializeViewColumn(modelBuilder As DbModelBuilder)
        ' One-to-zero-or-one: a ViewColumnUser row shares its ViewColumn's key. GetColumns treats
        ' the presence of this row as the user having selected that column.
        modelBuilder.Entity(Of ViewColumn).HasOptional(Function(e) e.ViewColumnUser).WithRequired(Function(e) e.ViewColumn)
    End Sub
#End Region

#Region "Reset changes"

    ''' <summary>
    ''' Snapshots nest: each StoreChanges pushes one entry. Each must be matched by exactly one
    ''' RevertChanges or CancelChanges, because popping an empty Stack throws
    ''' InvalidOperationException.
    ''' </summary>
    Private ChangesStack As Stack(Of List(Of EntryState)) = New Stack(Of List(Of EntryState))

    ''' <summary>
    ''' Detached entries are skipped, so they are not part of the snapshot.
    ''' </summary>
    Private Function GetCurrentState() As List(Of EntryState)
        Dim State As List(Of EntryState) = New List(Of EntryState)

        For Each Entry As DbEntityEntry In Me.ChangeTracker.Entries
            Select Case Entry.State
                Case EntityState.Detached
                Case EntityState.Deleted
                    State.Add(New EntryState(Entry.Entity, Nothing, Entry.State))
                Case Else
                    ' Clone copies the values, so later edits to the entity do not alter the
                    ' stored snapshot.
                    State.Add(New EntryState(Entry.Entity, Entry.CurrentValues.Clone(), Entry.State))
            End Select
        Next

        Return State
    End Function

    Public Sub StoreChanges()
        ChangesStack.Push(GetCurrentState())
    End Sub

    Public Sub RevertChanges()
        ' Only the most recent snapshot is restored; older ones stay on the stack for outer Revert
        ' or Cancel calls.
        Dim OriginalState As List(Of EntryState) = ChangesStack.Pop()

        ' ToList copies the entries first, because setting entries to Detached inside the loop
        ' changes the tracker's collection.
        For Each Entry As DbEntityEntry In Me.ChangeTracker.Entries().ToList
            ' Matching is by object reference (Is), not by key. A different instance with the same
            ' key counts as a new entry.
            Dim State As EntryState = OriginalState.Where(Function(E) E.Entry Is Entry.Entity) _
                                                   .Select(Function(E) E) _
                                                   .FirstOrDefault()

            If State IsNot Nothing Then
                ' State is set before values. Entries that were Deleted get only their state back,
                ' since no values were stored for them.
                Entry.State = State.State
                If State.State <> EntityState.Deleted Then
                    Entry.CurrentValues.SetValues(State.Value)
                End If
            Else
                ' Entities that began being tracked after StoreChanges are detached. They drop out
                ' of tracking, and nothing is deleted from the database.
                Entry.State = EntityState.Detached
            End If
        Next
    End Sub

    Public Sub CancelChanges()
        ' Discards the latest snapshot without touching any entity, so the current edits are kept.
        ChangesStack.Pop()
    End Sub

    ''' <summary>
    ''' Returns False in every case, whatever the change tracker holds.
    ''' </summary>
    Public Function IsModified() As Boolean
        Return False
    End Function

#End Region

    ''' <summary>
    ''' Limit 0 and Sort Nothing produce no LIMIT and no ORDER BY clause, so this returns every row
    ''' that matches the filter.
    ''' </summary>
    Public Function GetViewTable(ViewName As String, Filter As String) As DataTable
        Return GetViewTable(ViewName, 0, 0, Nothing, True, Filter)
    End Function

    ''' <summary>
    ''' Filter and Sort are inserted verbatim into the SQL, so callers must pass valid SQL
    ''' expressions over the view's columns. The connection is opened by hand and closed in Finally,
    ''' so it is released even when the query throws.
    ''' </summary>
    Public Overridable Function GetViewTable(ViewName As String, Limit As Integer, Offset As Integer, Sort As String, Ascending As Boolean, Filter As String) As DataTable
        ' DataTable
        Dim Result As New DataTable
        ' Command
        Dim Command As MySqlCommand = Nothing

        ' Sestavit SQL
        Dim QueryString As String = GetQuery(ViewName, Limit, Offset, Sort, Ascending, Filter)

        ' Přiřadit commandu text SQL
        Command = New MySqlCommand(QueryString, CType(Me.Database.Connection, MySqlConnection))

        ' Otevřít spojení
        Me.Database.Connection.Open()

        ' Load reads the whole result into the DataTable before Finally closes the connection.
        Try
            ' Naplnit data
            Result.Load(Command.ExecuteReader())
        Finally
            ' Zrušit spojení
            Me.Database.Connection.Close()
        End Try

        ' Aktualizovat množství
        If ViewName = "product" Then
            ' For the product view, the cache procedure is called for "product_quantity" and the
            ' caller blocks until it finishes. The returned Guid is discarded, and this runs only
            ' after the rows are already loaded.
            GetCacheGuidAsync("product_quantity").Wait()
        End If

        ' Aktualizovat dostupnost
        If ViewName = "sell" AndAlso Me.ViewColumn.Any(Function(x) x.IdView = ViewName AndAlso x.Header = "Availability" AndAlso x.ViewColumnUser IsNot Nothing) Then
            ' Availability is not a database column; GetColumns removes it from the SELECT. It is
            ' filled in here only when the user has that column enabled on the sell view.
            PopulateSellAvailability(Result)
        End If

        ' Vrátit DataTable
        Return Result
    End Function

    ''' <summary>
    ''' Counts over the same source and filter as GetViewTable, but without paging, so it gives the
    ''' total for a pager.
    ''' </summary>
    Public Function GetViewRowCount(ViewName As String, Filter As String) As Integer
        Dim QueryString As String = Nothing

        ' Změna zdroje
        ViewName = GetViewSource(ViewName)

        ' Sestavení základního SQL
        QueryString = String.Format("SELECT COUNT(*) FROM {0}", ViewName)

        ' Selekce
        If Filter <> Nothing Then
            ' In Visual Basic, String <> Nothing compares against an empty string, so both Nothing
            ' and "" skip the WHERE clause.
            QueryString &= " WHERE " & Filter
        End If

        ' Vytvoření příkazu
        Dim Command As New MySqlCommand(QueryString, CType(Me.Database.Connection, MySqlConnection))

        ' Otevřít spojení
        Me.Database.Connection.Open()

        ' COUNT(*) comes back from MySQL as a 64-bit value; CType narrows it to Integer.
        Dim Result As Integer
        Try
            ' Spustit příkaz
            Result = CType(Command.ExecuteScalar, Integer)
        Finally
            ' Zrušit spojení
            Me.Database.Connection.Close()
        End Try

        ' Vrátit data
        Return Result
    End Function

    ''' <summary>
    ''' Each Header is used directly as an SQL column name. The mandatory names are included only if
    ''' this view actually has a ViewColumn row with that header.
    ''' </summary>
    Private Function GetColumns(ViewName As String) As IList(Of String)
        Dim MandatoryColumns As IList(Of String) = GetMandatoryColumns()

        ' Načíst seznam požadovaných sloupců
        Dim ColumnCollection As IList(Of String) = Me.ViewColumn.Where(Function(x) x.IdView = ViewName AndAlso (x.ViewColumnUser IsNot Nothing OrElse MandatoryColumns.Contains(x.Header))) _
                                                                .Select(Function(x) x.Header) _
                                                                .ToList

        ' Example: for "sell" with rows Id (mandatory) and Availability (user-selected), the
        ' SELECT list becomes just "Id"; PopulateSellAvailability adds Availability later.
        If ViewName = "sell" Then
            ColumnCollection.Remove("Availability")
        End If

        Return ColumnCollection
    End Function

    ''' <summary>
    ''' Vrací seznam povinných sloupců, které jsou vždy součástí každého pohledu.
    ''' </summary>
    Private Function GetMandatoryColumns() As IList(Of String)
        ' A new list is built on every call. It is used only as a filter in GetColumns, not added
        ' to views on its own.
        Dim ColumnCollection As New List(Of String)

        ColumnCollection.Add("Id")
        ColumnCollection.Add("IdFinal")
        ColumnCollection.Add("IdParcelCarrier")
        ColumnCollection.Add("IdParcelType")
        ColumnCollection.Add("IdPrefix")
        ColumnCollection.Add("IdShop")
        ColumnCollection.Add("IdStatus")
        ColumnCollection.Add("ActionCount")
        ColumnCollection.Add("Enabled")
        ColumnCollection.Add("IntegrationCzechPostTransactionId")
        ColumnCollection.Add("CustomerScore")
        ColumnCollection.Add("HasPaymentWithoutTaxInvoice")
        ColumnCollection.Add("QuantityError")
        ColumnCollection.Add("QuantityToOrder")
        ColumnCollection.Add("RemainingDaysCount")
        ColumnCollection.Add("Score")
        ColumnCollection.Add("TypeId")

        Return ColumnCollection
    End Function

    ''' <summary>
    ''' Sestaví SQL dotaz na základě zadaných vstupních parametrů.
    ''' </summary>
    Private Function GetQuery(ViewName As String, Limit As Integer, Offset As Integer, Sort As String, Ascending As Boolean, Filter As String)
        ' Načíst sloupce
        Dim Columns As String = String.Join(", ", GetColumns(ViewName).ToArray)

        ' Načíst z
        Dim From As String = GetViewSource(ViewName)

        ' Selekce
        If Filter <> Nothing Then
            From &= " WHERE " & Filter
        End If

        ' Řazení
        If Sort <> Nothing Then
            ' IIf returns Object, so Order is an Object; String.Format still renders it as ASC or
            ' DESC.
            Dim Order = IIf(Ascending, "ASC", "DESC")
            From &= String.Format(" ORDER BY {0} {1}", Sort, Order)
        End If

        ' Omezení
        If Limit <> Nothing Then
            From &= " LIMIT " & Limit

            ' For Integer, Nothing means 0, so Limit 0 emits no LIMIT, and OFFSET is only written
            ' when a LIMIT is present.
            If Offset <> Nothing Then
                From &= " OFFSET " & Offset
            End If
        End If

        ' Example: view "sell", columns Id and IdStatus, Filter "IdStatus = 2", Sort "Id",
        ' descending, Limit 50, Offset 100 gives "SELECT Id, IdStatus FROM view_sell WHERE
        ' IdStatus = 2 ORDER BY Id DESC LIMIT 50 OFFSET 100;".
        Return String.Format("SELECT {0} FROM {1};", Columns, From)
    End Function

    ''' <summary>
    ''' Vrací zdroj dat pro SELECT
    ''' </summary>
    Private Function GetViewSource(ViewName As String) As String
        ' The two names listed map to integration views; every other name gets the prefix, so
        ' "product" becomes "view_product".
        Select Case ViewName
            Case "shop_aukro_deal"
                Return "view_integration_aukro_deal"
            Case "shop_aukro_item"
                Return "view_integration_aukro_item"
            Case Else
                Return "view_" & ViewName
        End Select
    End Function

#Region "Sell"

    ''' <summary>
    ''' Shared stock is allocated greedily. Sells are walked in the order Confirmed descending, then
    ''' DateCreated, then IdSell. Each sell's label is judged from the quantities left by earlier
    ''' sells, then its items take stock first and incoming quantity second. Items of sells missing
    ''' from Result, for example filtered out or on another page, still use up quantity.
    ''' </summary>
    Private Sub PopulateSellAvailability(ByVal Result As DataTable)
        ' Vytvořit sloupec
        Dim Column As DataColumn = New DataColumn("Availability", GetType(String))

        ' Add the column to the table.
        Result.Columns.Add(Column)

        ' Načíst kolekci položek prodeje
        Dim ItemCollection As List(Of Views.ProductSellItemQuantityOngoing) = Me.ProductSellItemQuantityOngoingView.AsNoTracking.ToList

        ' Načíst kolekci produktů
        Dim ProductIdCollection As IEnumerable(Of Integer) = ItemCollection.Select(Function(x) x.IdProduct).Distinct()
        ' The quantities come from an untracked query, so the in-memory decrements below are never
        ' saved by SaveChanges.
        Dim ProductQuantityCollection As IQueryable(Of Views.ProductQuantity) = GetProductQuantityCollection()

        ' Načíst informaci o dostupnosti produktů
        Dim AvailabilityCollection As List(Of Views.ProductQuantity) = ProductQuantityCollection.Where(Function(x) ProductIdCollection.Contains(x.Id)).ToList

        ' Načíst identifikátory prodeje
        Dim IdSellCollection As IEnumerable(Of Integer) = ItemCollection.OrderByDescending(Function(x) x.Confirmed).ThenBy(Function(x) x.DateCreated).ThenBy(Function(x) x.IdSell).Select(Function(x) x.IdSell).Distinct()

        ' Projít prodeje
        For Each IdSell As Integer In IdSellCollection
            Dim SellItemCollection = ItemCollection.Where(Function(x) x.IdSell = IdSell)
            ' DataTable.Select with "Id = n" gives Nothing when the sell is not on the loaded
            ' page. SingleOrDefault throws if two rows share the Id.
            Dim Row As DataRow = Result.Select(String.Format("Id = {0}", IdSell)).SingleOrDefault()

            ' Dohledat prodej
            If Row IsNot Nothing Then
                ' Určit dostupnost prodeje
                Dim Availability As ProductAvailabilityType = GetSellAvailability(SellItemCollection, AvailabilityCollection)
                ' The label is based on quantities before this sell's own deductions, which happen
                ' only after the row is written.
                Dim ViewModel As String = GetSellAvailabilityViewModel(Availability)

                ' Uložit do datového řádku
                Row(Column) = ViewModel
            End If

            ' Snížit dostupnosti
            For Each SellItem As Views.ProductSellItemQuantityOngoing In SellItemCollection
                ' Single throws if a product of an ongoing item has no row in the quantity view.
                Dim ProductAvailability As Views.ProductQuantity = AvailabilityCollection.Single(Function(x) x.Id = SellItem.IdProduct)
                Dim QuantityOnStock As Integer = Math.Min(ProductAvailability.StockQuantity, SellItem.Quantity)
                ' Example: stock 1, incoming 2, item quantity 3 gives QuantityOnStock 1 and
                ' QuantityIncoming min(2, 3 - 1) = 2, leaving stock 0 and incoming 0. A later sell
                ' needing 1 then gets ToOrder.
                Dim QuantityIncoming As Integer = If(QuantityOnStock < SellItem.Quantity, Math.Min(ProductAvailability.IncomingQuantity, SellItem.Quantity - QuantityOnStock), 0)

                ' The objects in AvailabilityCollection are changed in place, so later sells, and
                ' GetSellItemAvailability, see the reduced quantities.
                ProductAvailability.StockQuantity -= QuantityOnStock
                ProductAvailability.IncomingQuantity -= QuantityIncoming
            Next
        Next
    End Sub

    Private Function GetSellAvailability(SellItems As IEnumerable(Of Views.ProductSellItemQuantityOngoing), ProductQuantityCollection As IEnumerable(Of Views.ProductQuantity)) As ProductAvailabilityType
        ' Worst item wins: any ToOrder beats Ordered, which beats OnStock. Each item is checked on
        ' its own against the same remaining quantities, so two items of one product in a sell do
        ' not reduce each other here.
        If SellItems.Any(Function(SellItem) GetSellItemAvailability(SellItem, ProductQuantityCollection) = ProductAvailabilityType.ToOrder) Then
            ' POZOR: Pokud je cokoliv objednáno, nelze to prodat
            Return ProductAvailabilityType.ToOrder
        ElseIf SellItems.Any(Function(SellItem) GetSellItemAvailability(SellItem, ProductQuantityCollection) = ProductAvailabilityType.Ordered) Then
            Return ProductAvailabilityType.Ordered
        Else
            Return ProductAvailabilityType.OnStock
        End If
    End Function

    Private Function GetSellItemAvailability(SellItem As Views.ProductSellItemQuantityOngoing, ProductQuantityCollection As IEnumerable(Of Views.ProductQuantity)) As ProductAvailabilityType
        Dim ProductAvailability As Views.ProductQuantity = ProductQuantityCollection.Single(Function(x) x.Id = SellItem.IdProduct)

        ' Example: stock 3 and incoming 2 give OnStock for a quantity up to 3, Ordered for 4 or 5,
        ' and ToOrder from 6.
        If ProductAvailability.StockQuantity >= SellItem.Quantity Then
            Return ProductAvailabilityType.OnStock
        ElseIf ProductAvailability.StockQuantity + ProductAvailability.IncomingQuantity >= SellItem.Quantity Then
            Return ProductAvailabilityType.Ordered
        Else
            Return ProductAvailabilityType.ToOrder
        End If
    End Function

    ''' <summary>
    ''' Maps each availability value to the display text stored in the Availability column. Any
    ''' value not listed yields Nothing.
    ''' </summary>
    Private Function GetSellAvailabilityViewModel(Model As ProductAvailabilityType) As String
        Select Case Model
            Case ProductAvailabilityType.ToOrder
                Return "Objednat"
            Case ProductAvailabilityType.Ordered
                Return "Objednáno"
            Case ProductAvailabilityType.OnStock
                Return "Skladem"
        End Select

        Return Nothing
    End Function

#End Region

    ''' <summary>
    ''' Only these three view names have an editable set. Every other name returns Nothing, so
    ''' callers must handle that.
    ''' </summary>
    Public Overridable Function GetDBSet(ViewName As String) As DbSet
        Select Case ViewName
            Case "bank_account" : Return Me.BankAccount
            Case "servis_customer_status" : Return Me.ServisCustomerStatus
            Case "servis_dealer_status" : Return Me.ServisDealerStatus
        End Select
        Return Nothing
    End Function

    Public Sub Ping()
        ' The affected-row count is ignored; a failing connection or query surfaces as an
        ' exception to the caller.
        Me.Database.ExecuteSqlCommand("SELECT * FROM version;")
    End Sub

    Public Function GetProductQuantityCollection() As IQueryable(Of Views.ProductQuantity)
        ' Blocks on the procedure call before handing back an untracked, not yet executed query.
        GetCacheGuidAsync("product_quantity").Wait()
        Return Me.ProductQuantityView.AsNoTracking
    End Function

    Public Async Function GetCacheGuidAsync(CacheName As String) As Task(Of Guid)
        Dim SQL As String = "CALL p_lazy_get_cache_uuid(@p0)"
        ' The CacheName argument is bound to the @p0 parameter. SingleOrDefaultAsync throws if the
        ' procedure returns more than one row.
        Return Await Me.Database.SqlQuery(Of Guid)(SQL, CacheName).SingleOrDefaultAsync()
    End Function

End Class
