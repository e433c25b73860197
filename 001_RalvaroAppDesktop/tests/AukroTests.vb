Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Newtonsoft.Json.Linq
Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Tasks.Shop.Aukro
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Integration.Aukro

''' <summary>
''' Aukro offers and items: listing through the product window's ListingTask, price,
''' quantity and cancel through the item grid's handlers, against the Aukro stand-in on a port and
''' in a data folder of its own.
''' </summary>
Public Class AukroTests
    Implements IClassFixture(Of AukroTests.StandIn)

    ''' <summary>
    ''' StandIns.exe of stubs/, built with the solution; the program's SOAP client is pointed at it.
    ''' </summary>
    Public Class StandIn
        Implements IDisposable

        Private ReadOnly Host As Diagnostics.Process
        Private ReadOnly DataFolder As String = Path.Combine(Path.GetTempPath(), "aukro-tests-" & Guid.NewGuid.ToString("N"))

        Public Sub New()
            Dim Probe As New TcpListener(IPAddress.Loopback, 0)
            Probe.Start()
            Dim Port As Integer = DirectCast(Probe.LocalEndpoint, IPEndPoint).Port
            Probe.Stop()
            ' Item ids of their own, so items of an earlier run in the database don't clash.
            Directory.CreateDirectory(DataFolder)
            ' The seeded LastItemId is 2000000000 plus the clock's ticks modulo 1000000000, so it
            ' lies between 2000000000 and 2999999999. For example, ticks ending in 123456789 give
            ' 2123456789. Each run then starts from a different id.
            File.WriteAllText(Path.Combine(DataFolder, "aukro.json"), "{""LastItemId"": " & (2000000000L + Date.Now.Ticks Mod 1000000000L) & "}")
            Dim Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "StandIns", "bin", "Debug", "StandIns.exe")
            Host = Diagnostics.Process.Start(New ProcessStartInfo("mono", $"""{Exe}"" Port={Port} DataFolder=""{DataFolder}""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Host.BeginOutputReadLine()
            For Attempt As Integer = 1 To 100
                Try
                    Using Client As New TcpClient("127.0.0.1", Port)
                    End Using
                    Exit For
                Catch ex As SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            ' The integration assembly's Settings.Default is found by type name through
            ' reflection, starting from the generated service type.
            Dim Settings = DirectCast(GetType(Ralvaro.Platform.Integration.Aukro.cz.aukro.webapi.serviceService).Assembly.GetType("Ralvaro.Platform.Integration.Aukro.Properties.Settings").GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
            Settings("Ralvaro_Platform_Integration_Aukro_cz_aukro_webapi_serviceService") = $"http://127.0.0.1:{Port}/aukro/service.php"
        End Sub

        ''' <summary>
        ''' The listing the stand-in keeps for the item.
        ''' </summary>
        Public Function Listing(Id As Long) As JObject
            Return DirectCast(JObject.Parse(File.ReadAllText(Path.Combine(DataFolder, "aukro.json")))("Items")(Id.ToString), JObject)
        End Function

        ''' <summary>
        ''' WaitForExit runs before the delete so that the killed process no longer holds files in
        ''' the data folder.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Host.Kill()
            Host.WaitForExit()
            Directory.Delete(DataFolder, True)
        End Sub
    End Class

    ''' <summary>
    ''' xUnit creates one StandIn for the class and passes the same instance to every test instance.
    ''' </summary>
    Private ReadOnly Aukro As StandIn

    Public Sub New(Aukro As StandIn)
        Me.Aukro = Aukro
        TestDatabase.Use()
    End Sub

    ''' <summary>
    ''' A buy-now offer of 3 pieces at 250 Kč for a new product, listed as the product window lists it.
    ''' </summary>
    Private Function ListOffer(DB As Context, Optional Picture As Image = Nothing) As IntegrationAukroItem
        ' The code AUKRO-TEST is what Remove deletes by, so leftovers from earlier failed runs are
        ' cleared as well.
        Dim Product As Product = New Factories.ProductFactory().Create(DB)
        Product.Code = "AUKRO-TEST"
        Product.SetTitle("Telefon Aukro test", DB)
        If Picture IsNot Nothing Then Product.ImageCollection.Add(New ProductImage With {.Name = "telefon.png", .Image = Picture})
        DB.Product.Add(Product)
        Dim Offer As IntegrationAukroOffer = New AukroOfferFactory().Create(Product, DB)
        Offer.Category = DB.IntegrationAukroCategory.Find(1)
        Offer.Form = IntegrationAukroOffer.FormType.BUYNOW
        Offer.PriceBuyNow = 250D
        Offer.Quantity = 3
        DB.IntegrationAukroOffer.Add(Offer)
        ' The product and offer are saved before listing, so the task gets entities that already
        ' exist in the database.
        DB.SaveChanges()
        Call New ListingTask(Offer, DB, Nothing).Run()
        ' Single throws unless the listing left exactly one item on the offer.
        Return Offer.Items.Single
    End Function

    Private Sub Remove(DB As Context)
        ' Rows are deleted children first (descriptions, items, offers, titles, then products), so
        ' no delete hits a row that is still referenced.
        For Each Table As String In {"integration_aukro_item_description WHERE IdItem IN (SELECT Id FROM integration_aukro_item WHERE ProductId IN (SELECT Id FROM product WHERE Code = 'AUKRO-TEST'))",
                                     "integration_aukro_item WHERE ProductId IN (SELECT Id FROM product WHERE Code = 'AUKRO-TEST')",
                                     "integration_aukro_offer WHERE IdProduct IN (SELECT Id FROM product WHERE Code = 'AUKRO-TEST')",
                                     "product_title WHERE IdProduct IN (SELECT Id FROM product WHERE Code = 'AUKRO-TEST')",
                                     "product WHERE Code = 'AUKRO-TEST'"}
            DB.Database.ExecuteSqlCommand("DELETE FROM " & Table)
        Next
    End Sub

    <Fact>
    Public Sub ListingAnOfferSavesTheItemUnderTheIdAukroGaveIt()
        Using DB As New RalvaroContext
            Try
                Dim Item = ListOffer(DB)

                Dim Listing = Aukro.Listing(Item.Id)
                Assert.Equal("Telefon Aukro test", CStr(Listing("Title")))
                Assert.Equal(250.0!, CSng(Listing("BuyNowPrice")))
                Assert.Equal(3, CInt(Listing("Quantity")))
                ' A second context reads the saved row from the database, not the entity DB
                ' already tracks.
                Using Other As New RalvaroContext
                    Dim Saved = Other.IntegrationAukroItem.Find(Item.Id)
                    ' Quantity is converted to Decimal so that both values fit one array and one
                    ' assertion.
                    Assert.Equal({250D, 3D}, {Saved.Price, CDec(Saved.Quantity)})
                    Assert.Equal(IntegrationAukroItem.StatusType.RUNNING, Saved.IdStatus)
                End Using
            Finally
                Remove(DB)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' An absolute price and a relative quantity, as the item change window gives them.
    ''' </summary>
    <Fact>
    Public Sub PriceAndQuantityChangesReachAukroAndTheItem()
        Using DB As New RalvaroContext
            Try
                Dim Item = ListOffer(DB)
                ' The price is set to 199 outright, while the quantity changes by +2, so the
                ' listed 3 pieces become 3 + 2 = 5.
                Dim Changes As IAukroItemChangeModel() = {
                    New AukroItemPriceChangeModel With {.Type = AukroItemPriceChangeType.Absolute, .Value = 199D},
                    New AukroItemQuantityChangeModel With {.Type = AukroItemQuantityChangeType.Relative, .Value = 2}
                }

                Using Handler As New AukroItemChangeHandler(DB)
                    Assert.Empty(Handler.Execute(New AukroItemChangeArgs With {.ItemCollection = {Item}, .ChangeCollection = Changes}).ErrorCollection)
                End Using

                Assert.Equal(199.0!, CSng(Aukro.Listing(Item.Id)("BuyNowPrice")))
                Assert.Equal(5, CInt(Aukro.Listing(Item.Id)("Quantity")))
                ' The handler also updates the tracked Item itself, not only the listing on Aukro.
                Assert.Equal({199D, 5D}, {Item.Price, CDec(Item.Quantity)})
            Finally
                Remove(DB)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Relisting an item of a product with an image, as the item grid's Vystavit znovu does, leaves the
    ''' product its one image.
    ''' </summary>
    <Fact>
    Public Sub RelistingKeepsTheProductsImages()
        Using DB As New RalvaroContext
            ' The owner logo from the settings is simply existing image data to attach to the
            ' product.
            Dim Picture As New Image With {.Value = DB.Setting.First.OwnerLogo}
            Try
                Dim Item = ListOffer(DB, Picture)
                ' A fresh offer created from the listed item and run through ListingTask is the
                ' relisting path.
                Call New ListingTask(New AukroOfferFactory().Create(Item, DB), DB, Nothing).Run()

                Using Other As New RalvaroContext
                    Assert.Single(Other.ProductImage.Where(Function(x) x.ProductId = Item.ProductId))
                End Using
            Finally
                Remove(DB)
                ' Remove does not touch the image table, so the picture row, whose Id was set on
                ' save, is deleted here.
                DB.Database.ExecuteSqlCommand("DELETE FROM image WHERE Id = @p0", Picture.Id)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CancelEndsTheItemOnAukroAndHere()
        Using DB As New RalvaroContext
            Try
                Dim Item = ListOffer(DB)

                Using Handler As New AukroItemCancelHandler(DB)
                    Assert.Empty(Handler.Execute(New AukroItemCancelArgs With {.ItemCollection = {Item}}).ErrorCollection)
                End Using

                Assert.NotEqual(JTokenType.Null, Aukro.Listing(Item.Id)("Finished").Type)
                Assert.Equal(IntegrationAukroItem.StatusType.ENDED, Item.IdStatus)
            Finally
                Remove(DB)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Aukro's fault for an item it doesn't know is collected as the item's warning; the item keeps
    ''' its price.
    ''' </summary>
    <Fact>
    Public Sub AnUnknownItemsFaultIsAWarning()
        Using DB As New RalvaroContext, Handler As New AukroItemChangeHandler(DB)
            Dim Item As New IntegrationAukroItem With {.Id = 42, .Price = 100D, .IntegrationAukroAccount = DB.IntegrationAukroAccount.First}

            Dim Result = Handler.Execute(New AukroItemChangeArgs With {.ItemCollection = {Item}, .ChangeCollection = {New AukroItemPriceChangeModel With {.Type = AukroItemPriceChangeType.Absolute, .Value = 90D}}})

            Assert.StartsWith("Nabídka 42: Chyba při změně ceny: ", Result.ErrorCollection.Single.Message)
            ' The failed change leaves the item's price at 100, not the requested 90.
            Assert.Equal(100D, Item.Price)
        End Using
    End Sub

End Class
