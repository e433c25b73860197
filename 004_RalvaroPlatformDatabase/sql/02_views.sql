-- Views: the v_* views the EF model maps, the tables behind the v_definition_* lists, and the
-- list views view_<id> the main window's grids read (012 Context.GetViewTable: one column for
-- every view_column.Header of the view). Column types matter where EF reads them: f_int and
-- f_bool give computed columns the INT and TINYINT(1) the classes expect. Computed text columns
-- carry COLLATE utf8mb4_czech_ci, so the searches' LIKE against the connection's literals works.
SET NAMES utf8mb4 COLLATE utf8mb4_czech_ci;
DELIMITER //
CREATE FUNCTION f_int(x DECIMAL(30,4)) RETURNS INT DETERMINISTIC RETURN x//
CREATE FUNCTION f_bool(x INT) RETURNS TINYINT(1) DETERMINISTIC RETURN COALESCE(x, 0) <> 0//
-- The company, else name and surname (addresses of sells, customers, service cases, parcels).
CREATE FUNCTION f_name(c VARCHAR(100), n VARCHAR(50), s VARCHAR(50)) RETURNS VARCHAR(201) CHARSET utf8mb4 DETERMINISTIC
  RETURN IF(COALESCE(c, '') <> '', c, TRIM(CONCAT_WS(' ', n, s)))//
-- An invoice number as InvoiceNumberFactory makes it: the prefix and the Id padded to the prefix's length.
CREATE FUNCTION f_invoice_number(p VARCHAR(8), i INT) RETURNS VARCHAR(40) CHARSET utf8mb4 READS SQL DATA
  RETURN (SELECT CONCAT(p, LPAD(i, GREATEST(Length, LENGTH(i)), '0')) FROM invoice_prefix WHERE Id = p)//
DELIMITER ;

-- The definition lists (countries, Aukro categories, parameters and shipments) are shipped data.
CREATE TABLE definition_country (Code VARCHAR(2) NOT NULL PRIMARY KEY, Name VARCHAR(128));
CREATE TABLE definition_integration_aukro_category (Id INT NOT NULL PRIMARY KEY, ParentId INT, Name LONGTEXT);
CREATE TABLE definition_integration_aukro_category_parameter (Id INT NOT NULL PRIMARY KEY, CategoryId INT NOT NULL, ParameterId INT NOT NULL, Required TINYINT(1) NOT NULL);
CREATE TABLE definition_integration_aukro_parameter (Id INT NOT NULL PRIMARY KEY, Name LONGTEXT, Type INT NOT NULL);
CREATE TABLE definition_integration_aukro_parameter_option (ParameterId INT NOT NULL, Id INT NOT NULL, Name LONGTEXT, PRIMARY KEY (ParameterId, Id));
CREATE TABLE definition_integration_aukro_country (Id INT NOT NULL PRIMARY KEY, CountryCode VARCHAR(2), Name VARCHAR(128));
CREATE TABLE definition_integration_aukro_shipment (Id INT NOT NULL PRIMARY KEY, Name LONGTEXT, CashOnDelivery TINYINT(1) NOT NULL,
  FirstPriceFieldId INT, NextPriceFieldId INT, ItemsInPackageFieldId INT);
CREATE VIEW v_definition_country AS SELECT * FROM definition_country;
CREATE VIEW v_definition_integration_aukro_category AS SELECT * FROM definition_integration_aukro_category;
CREATE VIEW v_definition_integration_aukro_category_parameter AS SELECT * FROM definition_integration_aukro_category_parameter;
CREATE VIEW v_definition_integration_aukro_parameter AS SELECT * FROM definition_integration_aukro_parameter;
CREATE VIEW v_definition_integration_aukro_parameter_option AS SELECT * FROM definition_integration_aukro_parameter_option;
CREATE VIEW v_definition_integration_aukro_country AS SELECT * FROM definition_integration_aukro_country;
CREATE VIEW v_definition_integration_aukro_shipment AS SELECT * FROM definition_integration_aukro_shipment;

-- Single-table views: EF inserts, updates and deletes through them (AUTO_INCREMENT Id of the table).
CREATE VIEW v_entity_payment AS SELECT Id, IdInvoice, IdInvoicePrefix, IdOrder, Amount, Date FROM payment;
CREATE VIEW v_entity_sell_item AS SELECT Id, IdProduct, IdAssembly, IdSell, Type, Title, Price, Quantity, Date, Sequence FROM sell_item;

-- Items of sells whose goods have not left the stock (status neither out of stock nor final), as
-- Product.QuantitySellOngoing counts them; Confirmed orders the sells for the availability column.
CREATE VIEW view_product_sell_item_quantity_ongoing AS
SELECT si.IdProduct, si.IdSell, CAST(s.DateCreated AS DATETIME) AS DateCreated, ss.Confirmed,
  f_int(SUM(si.Quantity + (SELECT COUNT(*) FROM sell_item_unit u WHERE u.SellItemId = si.Id))) AS Quantity
FROM sell_item si JOIN sell s ON s.Id = si.IdSell JOIN sell_status ss ON ss.Id = s.IdStatus
WHERE si.IdProduct IS NOT NULL AND ss.OutOfStock = 0 AND ss.Final = 0
GROUP BY si.IdProduct, si.IdSell, s.DateCreated, ss.Confirmed;

-- Stock of each product as Product.Quantity* compute it: received buys (no buy, or a buy status
-- of stock type Stock), less goods out (no sell, or a sell status out of stock; assemblies sold),
-- plus service cases and serial compositions; incoming = buys of stock type Ongoing; outgoing =
-- confirmed sells not yet out of stock nor final; available also holds back running Aukro items
-- with bids.
CREATE VIEW view_product_movement AS
SELECT p.Id, p.QuantityOptimal,
  (SELECT COALESCE(SUM(bi.Quantity + (SELECT COUNT(*) FROM buy_item_unit u WHERE u.BuyItemId = bi.Id)), 0)
     FROM buy_item bi LEFT JOIN buy b ON b.Id = bi.IdBuy LEFT JOIN buy_status bs ON bs.Id = b.IdStatus
     WHERE bi.IdProduct = p.Id AND (b.Id IS NULL OR bs.Stock = 2))
  - (SELECT COALESCE(SUM(si.Quantity + (SELECT COUNT(*) FROM sell_item_unit u WHERE u.SellItemId = si.Id)), 0)
     FROM sell_item si LEFT JOIN sell s ON s.Id = si.IdSell LEFT JOIN sell_status ss ON ss.Id = s.IdStatus
     WHERE si.IdProduct = p.Id AND (s.Id IS NULL OR ss.OutOfStock = 1))
  - (SELECT COALESCE(SUM(ap.Quantity * si.Quantity), 0) FROM assembly_product ap JOIN sell_item si ON si.IdAssembly = ap.IdAssembly
     WHERE ap.IdProduct = p.Id)
  + (SELECT COALESCE(SUM(IF(c.IdProductIn = p.Id, c.ProductInQuantity, 0) - IF(c.IdProductOut = p.Id, c.ProductOutQuantity, 0)), 0)
     FROM servis_customer c WHERE p.Id IN (c.IdProductIn, c.IdProductOut))
  + (SELECT COALESCE(SUM(IF(d.IdProductIn = p.Id, d.ProductInQuantity, 0) - IF(d.IdProductOut = p.Id, d.ProductOutQuantity, 0)), 0)
     FROM servis_dealer d WHERE p.Id IN (d.IdProductIn, d.IdProductOut))
  + (SELECT COALESCE(SUM(sc.Quantity), 0) FROM product_serial_compose sc WHERE sc.IdProduct = p.Id) AS Stock,
  (SELECT COALESCE(SUM(bi.Quantity + (SELECT COUNT(*) FROM buy_item_unit u WHERE u.BuyItemId = bi.Id)), 0) FROM buy_item bi JOIN buy b ON b.Id = bi.IdBuy JOIN buy_status bs ON bs.Id = b.IdStatus
     WHERE bi.IdProduct = p.Id AND bs.Stock = 1) AS Incoming,
  (SELECT COALESCE(SUM(o.Quantity), 0) FROM view_product_sell_item_quantity_ongoing o WHERE o.IdProduct = p.Id AND o.Confirmed = 1) AS Outgoing,
  (SELECT COUNT(*) FROM integration_aukro_item i WHERE i.ProductId = p.Id AND i.BidCount > 0
     AND (i.DateEnd IS NULL OR i.DateEnd > UTC_TIMESTAMP())) AS Bid
FROM product p;

CREATE VIEW v_ui_product_quantity AS
SELECT Id, f_int(GREATEST(Stock - Outgoing - Bid, 0)) AS AvailableQuantity, f_int(Incoming) AS IncomingQuantity,
  f_int(GREATEST(Outgoing - Stock - Incoming, 0)) AS MissingQuantity, f_int(Outgoing) AS OutgoingQuantity,
  f_int(Stock) AS StockQuantity, f_bool(Stock < 0) AS HasError,
  f_int(GREATEST(Outgoing - Incoming - Stock + QuantityOptimal, 0)) AS QuantityToOrder
FROM view_product_movement;

-- Sell actions waiting on sells (cache_sell_action, filled by p_lazy_get_cache_uuid('sell_action')).
CREATE VIEW v_ui_sell_action AS
SELECT c.ActionRuleId, c.SellId, ss.Value AS Status, pt.Value AS PaymentType, dt.Name AS DeliveryType,
  CAST(s.DateCreated AS DATETIME) AS DateCreated,
  (SELECT si.Title FROM sell_item si WHERE si.IdSell = s.Id AND si.Type NOT IN (3, 4) ORDER BY si.Sequence, si.Id LIMIT 1) AS Item,
  f_name(s.InvCompany, s.InvName, s.InvSurname) COLLATE utf8mb4_czech_ci AS Customer,
  (SELECT COALESCE(SUM(si.Price * (si.Quantity + (SELECT COUNT(*) FROM sell_item_unit u WHERE u.SellItemId = si.Id))), 0) FROM sell_item si WHERE si.IdSell = s.Id) AS Value
FROM cache_sell_action c JOIN sell s ON s.Id = c.SellId JOIN sell_status ss ON ss.Id = s.IdStatus
  LEFT JOIN payment_type pt ON pt.Id = s.IdPayment LEFT JOIN delivery_type dt ON dt.Id = s.DeliveryTypeId;

-- The list views of the main window.
CREATE VIEW view_assembly AS
SELECT a.Id, a.Title, (SELECT COUNT(*) FROM assembly_product ap WHERE ap.IdAssembly = a.Id) AS ProductCount,
  (SELECT COALESCE(SUM(si.Quantity), 0) FROM sell_item si WHERE si.IdAssembly = a.Id) AS SellQuantity
FROM assembly a;

CREATE VIEW view_buy AS
SELECT b.Id, b.IdStatus, bs.Final AS IdFinal, bs.Value AS Status, b.DateCreated, b.Identifier,
  f_name(b.Company, b.Name, b.Surname) COLLATE utf8mb4_czech_ci AS Seller, b.City, b.Email, b.Phone, b.Ico, b.Note,
  (SELECT bi.Title FROM buy_item bi WHERE bi.IdBuy = b.Id ORDER BY bi.Sequence, bi.Id LIMIT 1) AS Item,
  (SELECT COALESCE(SUM(bi.Quantity + (SELECT COUNT(*) FROM buy_item_unit u WHERE u.BuyItemId = bi.Id)), 0) FROM buy_item bi WHERE bi.IdBuy = b.Id) AS Quantity,
  (SELECT COALESCE(SUM(bi.Price * (bi.Quantity + (SELECT COUNT(*) FROM buy_item_unit u WHERE u.BuyItemId = bi.Id))), 0) FROM buy_item bi WHERE bi.IdBuy = b.Id) AS Price
FROM buy b JOIN buy_status bs ON bs.Id = b.IdStatus;

CREATE VIEW view_customer AS
SELECT c.Id, f_name(c.InvCompany, c.InvName, c.InvSurname) COLLATE utf8mb4_czech_ci AS InvFullName, c.InvCompany, c.InvName, c.InvSurname,
  c.InvStreet, c.InvCity, c.InvZip, c.InvCountryCode, f_name(c.PostCompany, c.PostName, c.PostSurname) COLLATE utf8mb4_czech_ci AS PostFullName,
  c.PostCity, c.Email, c.Phone1, c.Phone2, c.Ico, c.Dic, c.Score, c.Seller,
  (SELECT COUNT(*) FROM sell s WHERE s.IdCustomer = c.Id) AS SellCount
FROM customer c;

CREATE VIEW view_invoice AS
SELECT i.Id, i.IdPrefix, pr.Type AS TypeId, f_invoice_number(i.IdPrefix, i.Id) COLLATE utf8mb4_czech_ci AS Number,
  ELT(pr.Type + 1, 'Faktura', 'Zálohová faktura', 'Daňový doklad', 'Dobropis') COLLATE utf8mb4_czech_ci AS Type,
  i.DateCreated, i.DateTaxed, i.DateDue, f_name(i.Company, i.Name, i.Surname) COLLATE utf8mb4_czech_ci AS Customer, i.Ico, i.City,
  (SELECT COALESCE(SUM(ii.Price * ii.Quantity), 0) FROM invoice_item ii WHERE ii.IdInvoice = i.Id AND ii.IdInvoicePrefix = i.IdPrefix) AS Price,
  (SELECT COALESCE(SUM(p.Amount), 0) FROM payment p WHERE p.IdInvoice = i.Id AND p.IdInvoicePrefix = i.IdPrefix) AS Paid,
  i.IdOrder, i.CurrencyCode, i.Note
FROM invoice i JOIN invoice_prefix pr ON pr.Id = i.IdPrefix;

CREATE VIEW view_parcel AS
SELECT p.Id, p.IdStatus, ELT(p.IdStatus, 'Vytvořená', 'K odeslání', 'Odeslaná') COLLATE utf8mb4_czech_ci AS Status, p.IdParcelCarrier,
  pc.Title AS Carrier, p.IdParcelType, pt.Title AS Type, CONVERT(HEX(cp.TransactionId) USING utf8mb4) AS IntegrationCzechPostTransactionId,
  (SELECT GROUP_CONCAT(u.Code ORDER BY u.Id SEPARATOR ', ') FROM parcel_unit u WHERE u.IdParcel = p.Id) AS Code,
  (SELECT COALESCE(SUM(IF(u.WeightUnit = 0, u.Weight / 1000, u.Weight)), 0) FROM parcel_unit u WHERE u.IdParcel = p.Id) AS Weight,
  f_name(p.Company, p.Name, p.Surname) COLLATE utf8mb4_czech_ci AS Recipient, p.Street, p.City, p.Zip, p.CountryCode, p.Email, p.Phone,
  p.Price, p.Cash, p.Postage, p.Variab, p.IdOrder, p.IdCustomer
FROM parcel p LEFT JOIN parcel_carrier pc ON pc.Id = p.IdParcelCarrier LEFT JOIN parcel_type pt ON pt.Id = p.IdParcelType
  LEFT JOIN integration_czechpost_parcel cp ON cp.Id = p.Id;

-- TypeId: 0 bank, 1 cash, 2 Aukro payment; Source, AccountName and SenderName as the payment classes give them.
CREATE VIEW view_payment AS
SELECT p.Id, IF(bp.Id IS NOT NULL, 0, IF(cp.Id IS NOT NULL, 1, 2)) AS TypeId,
  IF(bp.Id IS NOT NULL, 'Banka', IF(cp.Id IS NOT NULL, 'Hotově', 'Aukro Platba')) COLLATE utf8mb4_czech_ci AS Source, p.Date, p.Amount,
  IF(bp.Id IS NOT NULL, ba.Name, IF(cp.Id IS NOT NULL, 'Hotovost', aa.Login)) AS AccountName,
  IF(bp.Id IS NOT NULL, bp.FromName, IF(cp.Id IS NOT NULL, CONCAT_WS(' ', cp.Name, cp.Surname), ac.Username)) AS SenderName,
  CONCAT_WS('/', bp.FromAccount, bp.FromBank) AS FromAccount, bp.Variab, bp.Message, p.IdOrder,
  f_invoice_number(p.IdInvoicePrefix, p.IdInvoice) COLLATE utf8mb4_czech_ci AS Invoice
FROM payment p LEFT JOIN bank_payment bp ON bp.Id = p.Id LEFT JOIN bank_account ba ON ba.Id = bp.IdAccount
  LEFT JOIN cash_payment cp ON cp.Id = p.Id LEFT JOIN integration_aukro_payment ap ON ap.Id = p.Id
  LEFT JOIN integration_aukro_account aa ON aa.Id = ap.IdAccount LEFT JOIN integration_aukro_customer ac ON ac.Id = ap.IdAukroCustomer;

CREATE VIEW view_product AS
SELECT p.Id, p.Enabled, (SELECT t.Title FROM product_title t WHERE t.IdProduct = p.Id AND t.IdLanguage = 1) AS Title,
  p.Code, p.SKU, p.EAN, p.Place, (SELECT pp.Value FROM product_price pp WHERE pp.IdProduct = p.Id AND pp.IdCurrency = 'CZK') AS Price,
  p.Vat, (SELECT GROUP_CONCAT(c.Title ORDER BY c.Title SEPARATOR ', ') FROM product_category pc JOIN category c ON c.Id = pc.CategoryId
    WHERE pc.ProductId = p.Id) AS Category,
  q.StockQuantity, q.AvailableQuantity, q.IncomingQuantity, q.OutgoingQuantity, q.MissingQuantity, p.QuantityOptimal,
  q.QuantityToOrder, q.HasError AS QuantityError, (SELECT COUNT(*) FROM cache_product_action a WHERE a.ProductId = p.Id) AS ActionCount,
  p.Date, p.Note
FROM product p JOIN v_ui_product_quantity q ON q.Id = p.Id;

CREATE VIEW view_sell AS
SELECT s.Id, s.IdStatus, ss.Final AS IdFinal, ss.Value AS Status, s.DeliveryTypeId AS IdDelivery, dt.Name AS Delivery,
  s.IdPayment, pt.Value AS Payment, s.DateCreated, s.DateSent, f_name(s.InvCompany, s.InvName, s.InvSurname) COLLATE utf8mb4_czech_ci AS Customer,
  s.Email, s.Phone, s.InvCity AS City, s.Variab, s.Identifier, s.Note, c.Score AS CustomerScore,
  (SELECT si.Title FROM sell_item si WHERE si.IdSell = s.Id AND si.Type NOT IN (3, 4) ORDER BY si.Sequence, si.Id LIMIT 1) AS Item,
  (SELECT COALESCE(SUM(si.Price * (si.Quantity + (SELECT COUNT(*) FROM sell_item_unit u WHERE u.SellItemId = si.Id))), 0) FROM sell_item si WHERE si.IdSell = s.Id) AS Price,
  (SELECT COALESCE(SUM(p.Amount), 0) FROM payment p WHERE p.IdOrder = s.Id) AS Paid,
  (SELECT COUNT(*) FROM mail m WHERE m.SellId = s.Id) AS MailCount,
  (SELECT COUNT(*) FROM cache_sell_action a WHERE a.SellId = s.Id) AS ActionCount,
  -- a payment of the sell or of its tax documents, positive and without a tax document of its own (SellHelper.GetPaymentsWithoutTaxInvoice)
  f_bool(EXISTS (SELECT * FROM payment p LEFT JOIN invoice pi ON pi.Id = p.IdInvoice AND pi.IdPrefix = p.IdInvoicePrefix
    LEFT JOIN invoice_prefix ipr ON ipr.Id = pi.IdPrefix
    WHERE (p.IdOrder = s.Id OR (pi.IdOrder = s.Id AND ipr.Type = 2)) AND p.Amount > 0
      AND NOT EXISTS (SELECT * FROM invoice t WHERE t.TaxedPaymentId = p.Id))) AS HasPaymentWithoutTaxInvoice,
  (SELECT MIN(o.Id) FROM integration_shop_order o WHERE o.SellId = s.Id) AS ShopOrderCode,
  (SELECT GROUP_CONCAT(f.Value SEPARATOR ', ') FROM sell_flag f WHERE f.SellId = s.Id) AS Flag,
  (SELECT GROUP_CONCAT(f_invoice_number(i.IdPrefix, i.Id) SEPARATOR ', ') FROM invoice i WHERE i.IdOrder = s.Id) COLLATE utf8mb4_czech_ci AS Invoice
FROM sell s JOIN sell_status ss ON ss.Id = s.IdStatus LEFT JOIN delivery_type dt ON dt.Id = s.DeliveryTypeId
  LEFT JOIN payment_type pt ON pt.Id = s.IdPayment LEFT JOIN customer c ON c.Id = s.IdCustomer;

CREATE VIEW view_integration_aukro_offer AS
SELECT o.Id, o.Title, o.AccountId, a.Login AS Account, o.CategoryId AS IdCategory, c.Name AS Category, o.IdProduct,
  (SELECT t.Title FROM product_title t WHERE t.IdProduct = o.IdProduct AND t.IdLanguage = 1) AS Product,
  COALESCE(o.Quantity, q.AvailableQuantity) AS Quantity, o.PriceStart, o.PriceBuyNow, o.Date,
  (SELECT COUNT(*) FROM integration_aukro_item i WHERE i.OfferId = o.Id AND (i.DateEnd IS NULL OR i.DateEnd > UTC_TIMESTAMP())) AS ItemCount
FROM integration_aukro_offer o JOIN integration_aukro_account a ON a.Id = o.AccountId
  LEFT JOIN definition_integration_aukro_category c ON c.Id = o.CategoryId LEFT JOIN v_ui_product_quantity q ON q.Id = o.IdProduct;

-- Service cases: RemainingDaysCount counts down the 30 days a claim may take, until the status is final.
CREATE VIEW view_servis_customer AS
SELECT c.Id, c.IdStatus, st.Final AS IdFinal, st.Value AS Status, c.Identifier, f_name(c.InvCompany, c.InvName, c.InvSurname) COLLATE utf8mb4_czech_ci AS Customer,
  c.Phone, c.Email, c.ProductInTitle, c.ProductInDate, c.ProductInDefect, c.ProductInRequest, c.ProductOutTitle, c.ProductOutDate,
  c.Solution, IF(st.Final, NULL, 30 - DATEDIFF(CURDATE(), c.ProductInDate)) AS RemainingDaysCount, c.IdBulk, c.Note
FROM servis_customer c JOIN servis_customer_status st ON st.Id = c.IdStatus;

CREATE VIEW view_servis_dealer AS
SELECT d.Id, d.IdStatus, st.Final AS IdFinal, st.Value AS Status, d.Identifier, f_name(d.InvCompany, d.InvName, d.InvSurname) COLLATE utf8mb4_czech_ci AS Customer,
  d.Phone, d.Email, d.ProductOutTitle, d.ProductOutDate, d.ProductOutDefect, d.ProductOutRequest, d.ProductInTitle, d.ProductInDate,
  d.Solution, IF(st.Final, NULL, 30 - DATEDIFF(CURDATE(), d.ProductOutDate)) AS RemainingDaysCount, d.IdBulk, d.Note
FROM servis_dealer d JOIN servis_dealer_status st ON st.Id = d.IdStatus;

CREATE VIEW view_servis_customer_bulk AS
SELECT b.Id, b.Identifier, b.Date, f_name(b.InvCompany, b.InvName, b.InvSurname) COLLATE utf8mb4_czech_ci AS Customer, b.Phone, b.Email, b.Note,
  (SELECT COUNT(*) FROM view_servis_customer c WHERE c.IdBulk = b.Id) AS ItemCount,
  f_bool(NOT EXISTS (SELECT * FROM view_servis_customer c WHERE c.IdBulk = b.Id AND c.IdFinal = 0)) AS IdFinal,
  (SELECT MIN(c.RemainingDaysCount) FROM view_servis_customer c WHERE c.IdBulk = b.Id) AS RemainingDaysCount
FROM servis_customer_bulk b;

CREATE VIEW view_servis_dealer_bulk AS
SELECT b.Id, b.Identifier, b.Date, f_name(b.InvCompany, b.InvName, b.InvSurname) COLLATE utf8mb4_czech_ci AS Customer, b.Phone, b.Email, b.Note,
  (SELECT COUNT(*) FROM view_servis_dealer d WHERE d.IdBulk = b.Id) AS ItemCount,
  f_bool(NOT EXISTS (SELECT * FROM view_servis_dealer d WHERE d.IdBulk = b.Id AND d.IdFinal = 0)) AS IdFinal,
  (SELECT MIN(d.RemainingDaysCount) FROM view_servis_dealer d WHERE d.IdBulk = b.Id) AS RemainingDaysCount
FROM servis_dealer_bulk b;

CREATE VIEW view_integration_aukro_deal AS
SELECT d.Id, d.Date, d.IntegrationAukroItemId AS ItemId, i.Title, d.Quantity, i.Price, c.Username AS Customer,
  si.IdSell, d.FeedbackAdded, i.IdAccount
FROM integration_aukro_deal d LEFT JOIN integration_aukro_item i ON i.Id = d.IntegrationAukroItemId
  LEFT JOIN integration_aukro_customer c ON c.Id = d.IntegrationAukroCustomerId LEFT JOIN sell_item si ON si.Id = d.SellItemId;

-- IdStatus as IntegrationAukroItem.IdStatus: 0 planned, 1 running, 2 ended, 3 unknown (dates in UTC).
CREATE VIEW view_integration_aukro_item AS
SELECT i.Id, IF(i.DateEnd < UTC_TIMESTAMP(), 2, IF(i.DateStart > UTC_TIMESTAMP(), 0, IF(i.DateStart IS NULL, 3, 1))) AS IdStatus,
  ELT(IF(i.DateEnd < UTC_TIMESTAMP(), 3, IF(i.DateStart > UTC_TIMESTAMP(), 1, IF(i.DateStart IS NULL, 4, 2))),
    'Naplánováno', 'Probíhá', 'Skončeno', 'Neznámý') COLLATE utf8mb4_czech_ci AS Status,
  i.IdAccount, a.Login AS Account, i.Title, i.CategoryId AS IntegrationAukroCategoryId, c.Name AS Category, i.Price, i.Quantity,
  i.BidCount, i.DateStart, i.DateEnd, i.ProductId, i.OfferId, i.CancelRequested,
  (SELECT COUNT(*) FROM integration_aukro_deal d WHERE d.IntegrationAukroItemId = i.Id) AS DealCount
FROM integration_aukro_item i LEFT JOIN integration_aukro_account a ON a.Id = i.IdAccount
  LEFT JOIN definition_integration_aukro_category c ON c.Id = i.CategoryId;
