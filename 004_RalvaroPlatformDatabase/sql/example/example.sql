-- Example data the welcome window offers on the first start (001 Tasks.Database.LoadExampleTask):
-- a few products, a supplier's stocked buy, two customers and their orders. Rows refer to each
-- other through their codes and identifiers, so the data loads into a database that holds rows.
INSERT INTO product (Code, Vat, Enabled, ExportEnabled, Date, ProductAvailabilityId, QuantityOptimal, AllowCompose, AllowUnit, DepositRequired,
 IntegrationAukroOfferPropagationBold, IntegrationAukroOfferPropagationHighlight, IntegrationAukroOfferPropagationPrior, Weight, WeightUnit, UUID) VALUES
 ('VZ-001', 21, 1, 1, CURDATE(), 1, 5, 0, 0, 0, 0, 0, 0, 0.4, 1, UUID()), ('VZ-002', 21, 1, 1, CURDATE(), 1, 5, 0, 0, 0, 0, 0, 0, 1.2, 1, UUID()),
 ('VZ-003', 21, 1, 1, CURDATE(), 2, 2, 0, 0, 0, 0, 0, 0, 3.5, 1, UUID());
INSERT INTO product_title (IdProduct, IdLanguage, Title)
 SELECT Id, 1, CASE Code WHEN 'VZ-001' THEN 'Hrnek keramický 0,3 l' WHEN 'VZ-002' THEN 'Čajová konvice 1 l' ELSE 'Sada talířů (6 ks)' END
 FROM product WHERE Code IN ('VZ-001', 'VZ-002', 'VZ-003');
INSERT INTO product_price (IdProduct, IdCurrency, Value)
 SELECT Id, 'CZK', CASE Code WHEN 'VZ-001' THEN 149 WHEN 'VZ-002' THEN 459 ELSE 890 END FROM product WHERE Code IN ('VZ-001', 'VZ-002', 'VZ-003');

INSERT INTO customer (InvCompany, InvName, InvSurname, InvStreet, InvCity, InvZip, InvCountryCode, PostCountryCode, Email, Phone1, Ico, Score, Seller) VALUES
 ('Keramika Vzor s.r.o.', NULL, NULL, 'Hrnčířská 5', 'Brno', '60200', 'CZ', 'CZ', 'keramika@example.cz', '+420 500 100 200', '87654321', 0, 1),
 (NULL, 'Jana', 'Vzorová', 'Krátká 12', 'Praha', '12000', 'CZ', 'CZ', 'jana.vzorova@example.cz', '+420 600 100 200', NULL, 0, 0),
 (NULL, 'Petr', 'Ukázka', 'Nová 3', 'Ostrava', '70200', 'CZ', 'CZ', 'petr.ukazka@example.cz', '+420 700 100 200', NULL, 0, 0);

INSERT INTO buy (IdStatus, Company, Street, City, Zip, Ico, Email, CountryCode, IdSeller, DateCreated, Identifier)
 SELECT 2, InvCompany, InvStreet, InvCity, InvZip, Ico, Email, 'CZ', Id, CURDATE(), 'VZOR-N1' FROM customer WHERE Email = 'keramika@example.cz' ORDER BY Id DESC LIMIT 1;
INSERT INTO buy_item (IdBuy, IdProduct, Title, Code, Quantity, Date, Price, Sequence)
 SELECT b.Id, p.Id, t.Title, p.Code, CASE p.Code WHEN 'VZ-003' THEN 4 ELSE 20 END, CURDATE(),
  CASE p.Code WHEN 'VZ-001' THEN 60 WHEN 'VZ-002' THEN 210 ELSE 400 END, 0
 FROM buy b JOIN product p ON p.Code IN ('VZ-001', 'VZ-002', 'VZ-003') JOIN product_title t ON t.IdProduct = p.Id AND t.IdLanguage = 1
 WHERE b.Identifier = 'VZOR-N1';

INSERT INTO sell (DateCreated, DateChanged, IdStatus, IdPayment, DeliveryTypeId, IdCustomer, CurrencyCode, InvCompany, InvName, InvSurname, InvStreet, InvCity, InvZip,
 InvCountryCode, PostCountryCode, Phone, Email, Ico, Dic, Identifier)
 SELECT CURDATE(), NOW(), 1, CASE Email WHEN 'jana.vzorova@example.cz' THEN 1 ELSE 2 END, CASE Email WHEN 'jana.vzorova@example.cz' THEN 1 ELSE 2 END,
  Id, 'CZK', IFNULL(InvCompany, ''), InvName, InvSurname, InvStreet, InvCity, InvZip, 'CZ', 'CZ', Phone1, Email, IFNULL(Ico, ''), IFNULL(Dic, ''),
  CASE Email WHEN 'jana.vzorova@example.cz' THEN 'VZOR-O1' ELSE 'VZOR-O2' END
 FROM customer WHERE Email IN ('jana.vzorova@example.cz', 'petr.ukazka@example.cz');
INSERT INTO sell_item (IdProduct, IdSell, Type, Title, Price, Quantity, Date, Sequence)
 SELECT p.Id, s.Id, 2, t.Title, pp.Value, CASE p.Code WHEN 'VZ-001' THEN 2 ELSE 1 END, CURDATE(), 0
 FROM sell s JOIN product p ON (s.Identifier = 'VZOR-O1' AND p.Code IN ('VZ-001', 'VZ-002')) OR (s.Identifier = 'VZOR-O2' AND p.Code = 'VZ-003')
  JOIN product_title t ON t.IdProduct = p.Id AND t.IdLanguage = 1 JOIN product_price pp ON pp.IdProduct = p.Id AND pp.IdCurrency = 'CZK'
 WHERE s.Identifier IN ('VZOR-O1', 'VZOR-O2');
INSERT INTO sell_item (IdSell, Type, Title, Price, Quantity, Date, Sequence)
 SELECT s.Id, 3, d.Name, d.Cost, 1, CURDATE(), 1 FROM sell s JOIN delivery_type d ON d.Id = s.DeliveryTypeId WHERE s.Identifier IN ('VZOR-O1', 'VZOR-O2');
