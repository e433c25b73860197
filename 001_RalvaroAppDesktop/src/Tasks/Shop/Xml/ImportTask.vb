' Imports customers and issued invoices from an XML file that the user picks, and saves them to
' the database in one pass. Run first parses the whole file into plain node objects. Then, inside
' one database context, it matches each customer and order against mapping records keyed by the
' external code or order number plus the account id. It creates whatever is missing and saves
' everything with a single SaveChanges. A shared Result object collects the counts for the closing
' summary.
Imports vb = Microsoft.VisualBasic

Namespace Tasks.Shop.Xml
Friend Class ImportTask
    Inherits Task.Form.FormTask

    Public Overrides ReadOnly Property Name() As String
        Get
            Return "Import z XML"
        End Get
    End Property

    Private CustomerFactory As New Ralvaro.Platform.Database.Factories.CustomerFactory

    Public Overrides Sub Run()
        Dim Result As New Result

        ChangeProgressStyle(Task.ProgressStyle.MARQUEE)
        ChangeMessage("Příprava importu...")
        Dim FilePath = GetFilePath()
        ' A cancelled file dialog ends the task quietly: nothing is read, saved or summarized.
        If FilePath Is Nothing Then Exit Sub


        'načte zákazníky
        ChangeMessage("Načítání dat...")
        Dim Doc As New System.Xml.XmlDocument
        ' With no resolver, Load does not fetch external DTDs or entities that the file
        ' references; only the file's own content is parsed.
        Doc.XmlResolver = Nothing
        Try
            Doc.Load(FilePath)
        Catch ex As Exception
            Throw New Exception("XML soubor nemá správný formát.", ex)
        End Try
        Try
            'zpracuje data z XML
            Dim Customers = CreateCustomerNodes(Doc.DocumentElement)
            Dim Orders = CreateOrderNodes(Doc.DocumentElement)
            ' Changes are only tracked in this context until SaveChanges, so an exception anywhere
            ' before it leaves the database without any change from the file.
            Using DB As New RalvaroContext
                ' First throws when no integration account exists, and that surfaces as the save
                ' error. With several accounts, only the first one owns all mappings.
                Dim Account = DB.IntegrationXml.First
                'zpracuje zákazníky
                SaveCustomers(Customers, Account, DB, Result)
                'zpracuje objednávky
                SaveOrders(Orders, Account, DB, Result)
                'provede update v databázi
                ChangeMessage("Ukládání dat...")
                DB.SaveChanges()
            End Using
        Catch ex As Exception
            Throw New Exception("Nastala chyba při ukládání dat.", ex)
        End Try

        'zobrazí osledky
        ShowSummary(Result)
    End Sub

    Private Function CreateCustomer(ByVal DB As RalvaroContext) As Model.CustomerBase
        'vytvoří nový objekt
        Dim Customer = CustomerFactory.Create(DB)
        DB.Customer.Add(Customer)

        Return Customer
    End Function
    ''' <summary>
    ''' Each value comes from the first descendant element with the given tag. A customer element
    ''' that lacks any of these fields, or holds an empty one, therefore throws and aborts the whole
    ''' import.
    ''' </summary>
    Private Function CreateCustomerNode(ByVal Element As System.Xml.XmlElement) As CustomerNode
        Return New CustomerNode With {
                    .Id = GetChildValue(Element, "id"),
                    .Code = GetChildValue(Element, "kod"),
                    .InvCompany = GetChildValue(Element, "faJmenoFirmy"),
                    .InvStreet = GetChildValue(Element, "faUlice"),
                    .InvCity = GetChildValue(Element, "faMesto"),
                    .InvZip = GetZipValue(Element, "faPsc"),
                    .PostCompany = GetChildValue(Element, "nazev"),
                    .PostStreet = GetChildValue(Element, "ulice"),
                    .PostCity = GetChildValue(Element, "mesto"),
                    .PostZip = GetZipValue(Element, "psc"),
                    .Phone = GetChildValue(Element, "tel"),
                    .Email = GetChildValue(Element, "email")
                }
    End Function
    Private Function CreateCustomerNodes(ByVal Element As System.Xml.XmlElement) As IList(Of CustomerNode)
        Dim Nodes As New List(Of CustomerNode)

        ' GetElementsByTagName matches at any depth below the root, in document order, not only
        ' direct children.
        Dim Items = Element.GetElementsByTagName("adresar")
        For Each C As System.Xml.XmlElement In Items
            Nodes.Add(CreateCustomerNode(C))
        Next

        Return Nodes
    End Function
    ''' <summary>
    ''' Every imported order gets the status, delivery type and payment type records with key 1, and
    ''' the current time as its creation date.
    ''' </summary>
    Private Function CreateOrder(ByVal DB As RalvaroContext) As Ralvaro.Platform.Database.Sell
        Dim Order As Ralvaro.Platform.Database.Sell = DB.Sell.Create
        With Order
            .Status = DB.SellStatus.Find(1) 'převzeto vydáno
            .DeliveryType = DB.DeliveryType.Find(1)
            .PaymentType = DB.PaymentType.Find(1)
            .DateCreated = Date.Now
        End With
        DB.Sell.Add(Order)

        Return Order
    End Function
    Private Function CreateOrderItem(ByVal Node As OrderItemNode, ByVal DB As RalvaroContext) As Ralvaro.Platform.Database.SellItem
        Dim Item As Ralvaro.Platform.Database.SellItem = DB.SellItem.Create
        Item.Title = Node.Title
        Item.QuantityWithoutUnit = Node.Quantity
        Item.Price = Node.Price
        Item.Date = Date.Now

        DB.SellItem.Add(Item)
        Return Item
    End Function
    Private Function CreateOrderItemNode(ByVal Element As System.Xml.XmlElement) As OrderItemNode
        Return New OrderItemNode With {
            .Title = GetChildValue(Element, "nazev"),
            .Quantity = GetIntegerValue(Element, "mnozMj"),
            .Price = GetDecimalValue(Element, "cenaMj")
        }
    End Function
    Private Function CreateOrderItemNodes(ByVal Element As System.Xml.XmlElement) As IList(Of OrderItemNode)
        Dim Nodes As New List(Of OrderItemNode)

        Dim Items = Element.GetElementsByTagName("faktura-vydana-polozka")
        For Each Item As System.Xml.XmlElement In Items
            Nodes.Add(CreateOrderItemNode(Item))
        Next

        Return Nodes
    End Function
    Private Function CreateOrderNode(ByVal Element As System.Xml.XmlElement) As OrderNode
        Return New OrderNode With {
                    .Id = GetChildValue(Element, "cisObj"),
                    .IdCustomer = GetChildValue(Element, "firma"),
                    .Items = CreateOrderItemNodes(Element)
                }
    End Function
    Private Function CreateOrderNodes(ByVal Element As System.Xml.XmlElement) As IList(Of OrderNode)
        Dim Nodes As New List(Of OrderNode)

        Dim Orders = Element.GetElementsByTagName("faktura-vydana")
        For Each Order As System.Xml.XmlElement In Orders
            Nodes.Add(CreateOrderNode(Order))
        Next

        Return Nodes
    End Function
    Private Function CreateShopXmlCustomer(ByVal DB As RalvaroContext) As Model.IntegrationXmlCustomer
        Dim Customer = DB.IntegrationXmlCustomer.Create
        DB.IntegrationXmlCustomer.Add(Customer)
        Return Customer
    End Function
    Private Function CreateShopXmlOrder(ByVal DB As RalvaroContext) As Model.IntegrationXmlOrder
        Dim Order = DB.IntegrationXmlOrder.Create
        DB.IntegrationXmlOrder.Add(Order)
        Return Order
    End Function
    ''' <summary>
    ''' The value is parsed with a dot as the decimal separator. Any failure, including a missing
    ''' element, gives 0 instead of stopping the import.
    ''' </summary>
    Private Function GetDecimalValue(ByVal Element As System.Xml.XmlElement, ByVal Name As String) As Decimal
        Dim Result As Decimal
        Try
            Result = Decimal.Parse(GetChildValue(Element, Name), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            Result = 0
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Takes the first element with this tag anywhere under Element and returns the value of its
    ''' first child node. XmlNodeList gives Nothing for index 0 of an empty list. So a missing
    ''' element, like an element with no content, ends in a NullReferenceException, which the number
    ''' getters turn into 0 and other callers pass on.
    ''' </summary>
    Private Function GetChildValue(ByVal Element As System.Xml.XmlElement, ByVal Name As String) As String
        Return Element.GetElementsByTagName(Name)(0).FirstChild.Value
    End Function
    Private Function GetFilePath() As String
        Dim Dialog As New OpenFileDialog
        ' The dialog opens in the folder last used, and after OK the chosen file's folder is
        ' stored back into the same setting.
        Dialog.InitialDirectory = My.Settings.FileDialogPath
        Dialog.Filter = "XML soubor (*.xml)|*.xml|All files (*.*)|*.*"
        Dialog.RestoreDirectory = True

        If ShowFileDialog(Dialog) = Windows.Forms.DialogResult.OK Then
            My.Settings.FileDialogPath = System.IO.Path.GetDirectoryName(Dialog.FileName)
            Return Dialog.FileName
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' The value is parsed like GetDecimalValue, so "2.0" gives 2. A missing or empty element gives
    ''' 0; a fraction or other text throws, which aborts the whole import.
    ''' </summary>
    Private Function GetIntegerValue(ByVal Element As System.Xml.XmlElement, ByVal Name As String) As Integer
        Dim Result As Integer
        Try
            Result = Integer.Parse(GetChildValue(Element, Name), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As NullReferenceException
            Result = 0
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Spaces are removed, and a result longer than five characters becomes an empty string. "110
    ''' 00" gives "11000" and is kept, while "110 0001" gives seven characters and is dropped.
    ''' </summary>
    Private Function GetZipValue(ByVal Element As System.Xml.XmlElement, ByVal Name As String) As String
        Dim Value = GetChildValue(Element, Name)

        Value = Value.Replace(" ", "")
        Return If(Value.Length <= 5, Value, String.Empty)
    End Function
    ''' <summary>
    ''' Overwrites every address and contact field with the file's values, so edits made in the
    ''' database are replaced on each import. These are the same fields that IsCustomerChanged
    ''' compares.
    ''' </summary>
    Private Sub LoadCustomer(ByVal Customer As Model.CustomerBase, ByVal Node As CustomerNode)
        Customer.InvCompany = Node.InvCompany
        Customer.InvStreet = Node.InvStreet
        Customer.InvCity = Node.InvCity
        Customer.InvZip = Node.InvZip

        Customer.PostCompany = Node.PostCompany
        Customer.PostStreet = Node.PostStreet
        Customer.PostCity = Node.PostCity
        Customer.PostZip = Node.PostZip

        Customer.Phone1 = Node.Phone
        Customer.Email = Node.Email
    End Sub
    Private Sub SaveCustomer(ByVal Node As CustomerNode, ByVal Account As Model.IntegrationXml, ByVal DB As RalvaroContext, ByVal Result As Result)
        'zjistí, jestli neexistuje
        Dim ShopXmlCustomer = DB.IntegrationXmlCustomer.Find(Node.Code, Account.Id)
        If ShopXmlCustomer Is Nothing Then
            ShopXmlCustomer = CreateShopXmlCustomer(DB)
            ShopXmlCustomer.Id = Node.Code
            ShopXmlCustomer.Account = Account
            Account.ShopXmlCustomer.Add(ShopXmlCustomer)
        End If
        'našel, pokud neexistuje zákazník, zakládá
        If ShopXmlCustomer.Customer Is Nothing Then
            'nový zákazník, zakládá
            Dim Customer = CreateCustomer(DB)
            ShopXmlCustomer.Customer = Customer
            Customer.ShopXmlCustomer.Add(ShopXmlCustomer)
            Result.AddedCustomers.Add(Customer)
        End If
        'aktualizace
        Dim Changed = IsCustomerChanged(ShopXmlCustomer.Customer, Node)
        LoadCustomer(ShopXmlCustomer.Customer, Node)
        'upozorňuje pouze při změně, nebyli-li nově založený
        If Changed AndAlso Not Result.AddedCustomers.Contains(ShopXmlCustomer.Customer) Then
            Result.UpdatedCustomers.Add(ShopXmlCustomer.Customer)
        End If
    End Sub
    ''' <summary>
    ''' Uses VB string comparison, where Nothing equals an empty string, so a stored Nothing and an
    ''' emptied zip code count as equal. Any one differing field makes the result True.
    ''' </summary>
    Private Function IsCustomerChanged(ByVal Customer As Model.CustomerBase, ByVal Node As CustomerNode) As Boolean
        Return Customer.InvCompany <> Node.InvCompany OrElse Customer.InvStreet <> Node.InvStreet OrElse
            Customer.InvCity <> Node.InvCity OrElse Customer.InvZip <> Node.InvZip OrElse
            Customer.PostCompany <> Node.PostCompany OrElse Customer.PostStreet <> Node.PostStreet OrElse
            Customer.PostCity <> Node.PostCity OrElse Customer.PostZip <> Node.PostZip OrElse
            Customer.Phone1 <> Node.Phone OrElse Customer.Email <> Node.Email
    End Function
    Private Sub SaveCustomers(ByVal Nodes As IList(Of CustomerNode), ByVal Account As Model.IntegrationXml, ByVal DB As RalvaroContext, ByVal Result As Result)
        For Each Node In Nodes
            SaveCustomer(Node, Account, DB, Result)
        Next
    End Sub
    Private Sub SaveOrder(ByVal Node As OrderNode, ByVal Account As Model.IntegrationXml, ByVal DB As RalvaroContext, ByVal Result As Result)
        Dim ShopXmlOrder = DB.IntegrationXmlOrder.Find(Node.Id, Account.Id)

        If ShopXmlOrder Is Nothing Then
            ShopXmlOrder = CreateShopXmlOrder(DB)
            ShopXmlOrder.Id = Node.Id
            ShopXmlOrder.IdAccount = Account.Id
            Account.ShopXmlOrder.Add(ShopXmlOrder)
        End If
        'pokud objednávka neexistuje, pak ji zakládá
        If ShopXmlOrder.Sell Is Nothing Then
            Dim Order = CreateOrder(DB)
            SaveOrderItems(Node.Items, Order, DB)
            SaveOrderCustomer(Node.IdCustomer, Order, Account, DB)

            ShopXmlOrder.Sell = Order
            Order.ShopXmlOrder.Add(ShopXmlOrder)
            Result.AddedOrders.Add(Order)
        End If
    End Sub
    Private Sub SaveOrderCustomer(ByVal IdCustomer As String, ByVal Order As Ralvaro.Platform.Database.Sell, ByVal Account As Model.IntegrationXml, ByVal DB As RalvaroContext)
        'nemá identifikátor zákazníka, vystaveno bez registrace
        If IdCustomer = String.Empty Then Exit Sub

        'odstraní předponu code: pro zjednodušení
        If IdCustomer.StartsWith("code:") Then IdCustomer = IdCustomer.Substring(5)

        ' Example: firma "code:ABC" is looked up as customer code "ABC", the same key that
        ' SaveCustomer stores from the kod element.
        Dim ShopXmlCustomer = DB.IntegrationXmlCustomer.Find(IdCustomer, Account.Id)
        ' Without a mapped customer the order is saved with no customer, and no error is raised.
        If ShopXmlCustomer IsNot Nothing AndAlso ShopXmlCustomer.Customer IsNot Nothing Then
            Order.Load("customer", ShopXmlCustomer.Customer, DB)

            'aktualizuje
            CType(ShopXmlCustomer.Customer, Ralvaro.Platform.Database.Customer).SellCollection.Add(Order)
        End If
    End Sub
    ''' <summary>
    ''' Each item is linked to the order from both sides. An invoice with no item elements gives an
    ''' order with no items.
    ''' </summary>
    Private Sub SaveOrderItems(ByVal Nodes As IList(Of OrderItemNode), ByVal Order As Ralvaro.Platform.Database.Sell, ByVal DB As RalvaroContext)
        For Each Node In Nodes
            Dim Item = CreateOrderItem(Node, DB)
            Item.Sell = Order
            Order.ItemCollection.Add(Item)
        Next
    End Sub
    Private Sub SaveOrders(ByVal Nodes As IList(Of OrderNode), ByVal Account As Model.IntegrationXml, ByVal DB As RalvaroContext, ByVal Result As Result)
        For Each Node In Nodes
            SaveOrder(Node, Account, DB, Result)
        Next
    End Sub
    Private Sub ShowSummary(ByVal Result As Result)
        Dim Message As String = Nothing

        ' Only categories that have entries are listed, one per line. For example, two new
        ' customers and one new order give two lines, with the counts 2 and 1.
        If Result.HasChanges Then
            Dim Lines As New List(Of String)
            If Result.AddedCustomers.Any Then Lines.Add("Nový zákazníci: " & Result.AddedCustomers.Count)
            If Result.AddedOrders.Any Then Lines.Add("Nové objednávky: " & Result.AddedOrders.Count)
            If Result.UpdatedCustomers.Any Then Lines.Add("Aktualizovaní zákazníci: " & Result.UpdatedCustomers.Count)
            If Result.UpdatedOrder.Any Then Lines.Add("Aktualizované objednávky: " & Result.UpdatedOrder.Count)

            Message = String.Join(vb.vbNewLine, Lines)
        Else
            Message = "Žádné změny nebyly nalezeny."
        End If

        ShowMessageBox(Message, "Import dokončen")
    End Sub

End Class

End Namespace
