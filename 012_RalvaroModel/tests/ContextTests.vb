Imports Ralvaro.Model.Views

Public Class ContextTests

    ''' <summary>
    ''' A column counts as shown only when it carries a ViewColumnUser; passing False leaves that
    ''' reference Nothing, so the column has no user row.
    ''' </summary>
    Private Shared Function Column(View As String, Header As String, Shown As Boolean) As ViewColumn
        Return New ViewColumn With {.IdView = View, .Header = Header, .ViewColumnUser = If(Shown, New ViewColumnUser, Nothing)}
    End Function

    <Fact>
    Public Sub ViewQueryTakesShownAndMandatoryColumnsFilterSortAndPage()
        Using DB As New TestContext
            ' The in-memory rows replace the server's view columns, so GetQuery reads only these
            ' six. The row from the "product" view must not leak into the "sell" query.
            DB.Columns = New FakeSet(Of ViewColumn)(
                Column("sell", "Id", False), Column("sell", "Customer", True), Column("sell", "Note", False),
                Column("sell", "Availability", True), Column("product", "Title", True),
                Column("shop_aukro_item", "IdStatus", False))

            ' The expected SQL keeps Id even though it is not shown and drops Availability even
            ' though it is shown. Of the arguments, 50 becomes LIMIT, 100 becomes OFFSET, "Id" is
            ' the sort column, False makes it DESC, and the last string is the WHERE filter.
            Assert.Equal("SELECT Id, Customer FROM view_sell WHERE IdStatus = 3 ORDER BY Id DESC LIMIT 50 OFFSET 100;",
                         DB.Invoke("GetQuery", "sell", 50, 100, "Id", False, "IdStatus = 3"))
            ' With zeros for limit and offset and Nothing for sort and filter, every clause is
            ' left out. The only column of shop_aukro_item is selected though not shown, and the
            ' view name is not simply "view_" plus the id.
            Assert.Equal("SELECT IdStatus FROM view_integration_aukro_item;",
                         DB.Invoke("GetQuery", "shop_aukro_item", 0, 0, Nothing, True, Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub SellAvailabilityIsTheWorstOfItsItems()
        Using DB As New TestContext
            ' Each item below asks for 3. Product 1 has 5 on stock, which covers it (OnStock).
            ' Product 2 has 1 on stock plus 5 incoming, 6 in all (Ordered). Product 3 has 1 plus
            ' 1, only 2 (ToOrder).
            Dim Stock As New List(Of ProductQuantity) From {
                New ProductQuantity With {.Id = 1, .StockQuantity = 5},
                New ProductQuantity With {.Id = 2, .StockQuantity = 1, .IncomingQuantity = 5},
                New ProductQuantity With {.Id = 3, .StockQuantity = 1, .IncomingQuantity = 1}}
            Dim Availability = Function(Products As Integer()) DB.Invoke("GetSellAvailability",
                Products.Select(Function(x) New ProductSellItemQuantityOngoing With {.IdProduct = x, .Quantity = 3}), Stock)

            Assert.Equal(ProductAvailabilityType.OnStock, Availability({1}))
            Assert.Equal(ProductAvailabilityType.Ordered, Availability({1, 2}))
            ' The sell takes the worst item whatever the item order, so a ToOrder item anywhere
            ' outweighs the others.
            Assert.Equal(ProductAvailabilityType.ToOrder, Availability({2, 3, 1}))
        End Using
    End Sub

    ''' <summary>
    ''' Needs the MariaDB of .ci/db with the schema of 004_RalvaroPlatformDatabase/sql loaded
    ''' (the procedure p_lazy_get_cache_uuid).
    ''' </summary>
    <Fact>
    Public Sub ConfirmedEarlierSellsTakeTheStockFirst()
        Using DB As New TestContext
            ' Product 1 has 2 on stock and 1 incoming.
            DB.Quantities = New FakeSet(Of ProductQuantity)(New ProductQuantity With {.Id = 1, .StockQuantity = 2, .IncomingQuantity = 1})
            ' Confirmed sells are served first, in creation order. Sell 10 comes first and takes
            ' both stock pieces, and sell 11 then gets the one incoming piece. Sell 12 is
            ' unconfirmed, so it gets nothing although it was created earliest.
            DB.SellItems = New FakeSet(Of ProductSellItemQuantityOngoing)(
                New ProductSellItemQuantityOngoing With {.IdProduct = 1, .IdSell = 12, .Quantity = 1, .DateCreated = #1/1/2024#},
                New ProductSellItemQuantityOngoing With {.IdProduct = 1, .IdSell = 11, .Quantity = 1, .Confirmed = True, .DateCreated = #1/3/2024#},
                New ProductSellItemQuantityOngoing With {.IdProduct = 1, .IdSell = 10, .Quantity = 2, .Confirmed = True, .DateCreated = #1/2/2024#})
            ' Only Id is given. The Availability column read below comes from
            ' PopulateSellAvailability, one text per row in row order 10, 11, 12.
            Dim Table As New DataTable
            Table.Columns.Add("Id", GetType(Integer))
            For Each Id In {10, 11, 12}
                Table.Rows.Add(Id)
            Next

            DB.Invoke("PopulateSellAvailability", Table)

            Assert.Equal({"Skladem", "Objednáno", "Objednat"}, Table.Rows.Cast(Of DataRow).Select(Function(x) x("Availability")))
        End Using
    End Sub

    <Fact>
    Public Sub RevertChangesRestoresValuesAndDropsAddedEntities()
        Using DB As New TestContext
            Dim View As New View With {.Id = "sell", .Name = "Prodeje"}
            DB.View.Attach(View)
            ' StoreChanges comes before the rename, so RevertChanges has the stored name to return
            ' to.
            DB.StoreChanges()
            View.Name = "Objednávky"
            Dim Vat As New Vat With {.Value = 21}
            ' The Vat is added after the store. Reverting therefore detaches it instead of keeping
            ' it as Added.
            DB.Vat.Add(Vat)

            DB.RevertChanges()

            Assert.Equal("Prodeje", View.Name)
            Assert.Equal(EntityState.Detached, DB.Entry(Vat).State)
        End Using
    End Sub

    ''' <summary>
    ''' A count whose query fails closes the connection again, so the next count runs. Needs the
    ''' MariaDB of .ci/db (the view view_sell).
    ''' </summary>
    <Fact>
    Public Sub ACountAfterAFailedOneRuns()
        Using DB As New TestContext
            ' A filter on an unknown column makes the server reject the query.
            Assert.ThrowsAny(Of Exception)(Function() DB.GetViewRowCount("sell", "NoSuchColumn = 1"))

            ' The count itself does not matter. Reaching it at all shows that the failed count
            ' left the context usable.
            Assert.True(DB.GetViewRowCount("sell", Nothing) >= 0)
        End Using
    End Sub
End Class
