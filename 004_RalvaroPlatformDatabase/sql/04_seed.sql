-- Seed rows the program needs to start and show every grid: lookups, one setting row, the schema
-- version, and the view / view_column / view_column_user rows of every list and grid.
SET NAMES utf8mb4 COLLATE utf8mb4_czech_ci;
SET FOREIGN_KEY_CHECKS = 0;
INSERT INTO version (Major, Minor) VALUES (1, 0);
INSERT INTO language (Id, Visible, Title) VALUES (1, 1, 'Čeština'), (2, 0, 'Polština');
INSERT INTO currency (Code) VALUES ('CZK'), ('EUR');
INSERT INTO vat (Value) VALUES (0), (12), (21);
INSERT INTO definition_country (Code, Name) VALUES ('CZ', 'Česko'), ('SK', 'Slovensko'), ('PL', 'Polsko'), ('DE', 'Německo'), ('AT', 'Rakousko');
-- Colours are ARGB values (Color.ToArgb).
INSERT INTO sell_status (Id, Value, Sequence, Final, Color, PaymentAllow, ImportAllow, Sent, ReadyToSend, IdOrderStateAfterPay, OutOfStock, Confirmed, ParameterRequired) VALUES
 (1, 'Nová', 1, 0, -1, 1, 1, 0, 0, 3, 0, 0, 0), (2, 'Potvrzená', 2, 0, -5220, 1, 1, 0, 0, 3, 0, 1, 0),
 (3, 'Zaplacená', 3, 0, -2233353, 1, 0, 0, 0, NULL, 0, 1, 0), (4, 'K odeslání', 4, 0, -3739698, 0, 0, 0, 1, NULL, 1, 1, 0),
 (5, 'Odeslaná', 5, 1, -2500135, 0, 0, 1, 0, NULL, 1, 1, 0), (6, 'Stornovaná', 6, 1, -14386, 0, 0, 0, 0, NULL, 0, 0, 0);
INSERT INTO sell_workflow (IdSourceStatus, IdDestinationStatus) VALUES (1, 2), (1, 3), (1, 6), (2, 3), (2, 4), (2, 6), (3, 4), (3, 6), (4, 2), (4, 5), (4, 6);
-- Stock: 0 none, 1 ongoing (incoming), 2 in stock.
INSERT INTO buy_status (Id, Value, Sequence, Stock, Final, Color) VALUES (1, 'Objednáno', 1, 1, 0, -5220), (2, 'Naskladněno', 2, 2, 1, -3739698), (3, 'Zrušeno', 3, 0, 1, -2500135);
INSERT INTO servis_customer_status (Id, Value, Final, Sequence, Color) VALUES (1, 'Přijato', 0, 1, -1), (2, 'V řešení', 0, 2, -5220), (3, 'Vyřízeno', 1, 3, -2500135);
INSERT INTO servis_dealer_status (Id, Value, Final, Sequence, Color) VALUES (1, 'Odesláno dodavateli', 0, 1, -1), (2, 'Vráceno dodavatelem', 1, 2, -2500135);
INSERT INTO payment_type (Id, Value, Sequence) VALUES (1, 'Převodem', 1), (2, 'Dobírkou', 2), (3, 'Hotově', 3), (4, 'Kartou', 4);
-- Czech Post parcel types keep the Ids CzechPostParcelSendHandler maps to its prefixes; carrier 1 is Czech Post.
INSERT INTO parcel_carrier (Id, Title, TitleAbbreviation) VALUES (1, 'Česká pošta', 'ČP'), (2, 'PPL', 'PPL'), (3, 'Osobní odběr', 'OO');
INSERT INTO parcel_type (Id, Title, IdCarrier) VALUES (1, 'Doporučené psaní', 1), (2, 'Doporučený balíček', 1), (3, 'Cenné psaní', 1),
 (4, 'Balík Na poštu', 1), (5, 'Balík Do ruky', 1), (6, 'EMS', 1), (7, 'Cenný balík', 1), (8, 'Doporučené psaní standard', 1),
 (9, 'Doporučené psaní ekonomy', 1), (10, 'Doporučené psaní st. ekonomy', 1), (11, 'PPL Parcel CZ Business', 2);
INSERT INTO delivery_type (Id, Name, ParcelCarrierId, ParcelTypeId, Cost, Enabled, Sequence, IntegrationAukroDefault) VALUES
 (1, 'Česká pošta - Balík Do ruky', 1, 5, 119, 1, 1, 1), (2, 'Česká pošta - Balík Na poštu', 1, 4, 99, 1, 2, 0),
 (3, 'PPL', 2, 11, 129, 1, 3, 0), (4, 'Osobní odběr', NULL, NULL, 0, 1, 4, 0);
INSERT INTO invoice_prefix (Id, Type, Enabled, Length) VALUES ('FV', 0, 1, 6), ('ZF', 1, 1, 6), ('DD', 2, 1, 6), ('DB', 3, 1, 6);
INSERT INTO bank_account (Id, Name, Account, Bank, ImportSchema, Balance) VALUES (1, 'Hlavní účet', '123456789', '0800', 0, 0);
-- Plain print/PDF templates (version 2; units of 1/100 inch): invoices by InvoiceType (NULL invoice, 0 proforma, 1 credit, 2 tax) and the cash receipt.
INSERT INTO document_template (Scope, Title, OutputTitle, Content, Collated, Sequence, Copies, Version, IsCollection, InvoiceType, HasDateRange, Enabled) VALUES
 ('invoice', 'Faktura', '', '<page size="827,1169" fontsize="10"><text position="60,60" fontsize="16" fontweight="bold" value="Faktura [number]" /><text position="60,110" value="Dodavatel: [owner_company], [owner_street], [owner_zip] [owner_city], IČ [owner_ico], DIČ [owner_dic]" /><text position="60,135" value="Odběratel: [company] [name] [surname], [street], [zip] [city], IČ [ico], DIČ [dic]" /><text position="60,160" value="Vystaveno [date_created], DUZP [date_taxed], splatnost [date_due]" /><expander position="60,200" size="700,800"><table source="items" width="700"><columns><column width="400" /><column width="80" /><column width="110" /><column width="110" /></columns><header><cell value="Položka" /><cell value="Kusů" /><cell value="Cena" /><cell value="Celkem" /></header><body><template><cell value="[title]" /><cell value="[quantity]" /><cell value="[price]" /><cell value="[total]" /></template></body></table></expander><text position="60,1030" fontsize="12" fontweight="bold" value="Celkem: [total] Kč" /></page>', 0, 1, 1, 2, 0, NULL, 0, 1),
 ('invoice', 'Zálohová faktura', '', '<page size="827,1169" fontsize="10"><text position="60,60" fontsize="16" fontweight="bold" value="Zálohová faktura [number]" /><text position="60,110" value="Dodavatel: [owner_company], [owner_street], [owner_zip] [owner_city], IČ [owner_ico], DIČ [owner_dic]" /><text position="60,135" value="Odběratel: [company] [name] [surname], [street], [zip] [city], IČ [ico], DIČ [dic]" /><text position="60,160" value="Vystaveno [date_created], DUZP [date_taxed], splatnost [date_due]" /><expander position="60,200" size="700,800"><table source="items" width="700"><columns><column width="400" /><column width="80" /><column width="110" /><column width="110" /></columns><header><cell value="Položka" /><cell value="Kusů" /><cell value="Cena" /><cell value="Celkem" /></header><body><template><cell value="[title]" /><cell value="[quantity]" /><cell value="[price]" /><cell value="[total]" /></template></body></table></expander><text position="60,1030" fontsize="12" fontweight="bold" value="Celkem: [total] Kč" /></page>', 0, 2, 1, 2, 0, 0, 0, 1),
 ('invoice', 'Daňový doklad', '', '<page size="827,1169" fontsize="10"><text position="60,60" fontsize="16" fontweight="bold" value="Daňový doklad [number]" /><text position="60,110" value="Dodavatel: [owner_company], [owner_street], [owner_zip] [owner_city], IČ [owner_ico], DIČ [owner_dic]" /><text position="60,135" value="Odběratel: [company] [name] [surname], [street], [zip] [city], IČ [ico], DIČ [dic]" /><text position="60,160" value="Vystaveno [date_created], DUZP [date_taxed], splatnost [date_due]" /><expander position="60,200" size="700,800"><table source="items" width="700"><columns><column width="400" /><column width="80" /><column width="110" /><column width="110" /></columns><header><cell value="Položka" /><cell value="Kusů" /><cell value="Cena" /><cell value="Celkem" /></header><body><template><cell value="[title]" /><cell value="[quantity]" /><cell value="[price]" /><cell value="[total]" /></template></body></table></expander><text position="60,1030" fontsize="12" fontweight="bold" value="Celkem: [total] Kč" /></page>', 0, 3, 1, 2, 0, 2, 0, 1),
 ('invoice', 'Dobropis', '', '<page size="827,1169" fontsize="10"><text position="60,60" fontsize="16" fontweight="bold" value="Dobropis [number]" /><text position="60,110" value="Dodavatel: [owner_company], [owner_street], [owner_zip] [owner_city], IČ [owner_ico], DIČ [owner_dic]" /><text position="60,135" value="Odběratel: [company] [name] [surname], [street], [zip] [city], IČ [ico], DIČ [dic]" /><text position="60,160" value="Vystaveno [date_created], DUZP [date_taxed], splatnost [date_due]" /><expander position="60,200" size="700,800"><table source="items" width="700"><columns><column width="400" /><column width="80" /><column width="110" /><column width="110" /></columns><header><cell value="Položka" /><cell value="Kusů" /><cell value="Cena" /><cell value="Celkem" /></header><body><template><cell value="[title]" /><cell value="[quantity]" /><cell value="[price]" /><cell value="[total]" /></template></body></table></expander><text position="60,1030" fontsize="12" fontweight="bold" value="Celkem: [total] Kč" /></page>', 0, 4, 1, 2, 0, 1, 0, 1),
 ('eet_payment', 'Příjmový doklad', 'Příjmový doklad', '<page size="827,1169" fontsize="10"><text position="60,60" fontsize="16" fontweight="bold" value="Příjmový pokladní doklad č. [id]" /><text position="60,110" value="Příjemce: [owner_company], [owner_street], [owner_zip] [owner_city], IČ [owner_ico]" /><text position="60,135" value="Přijato od: [sender_name]" /><text position="60,160" value="Datum: [date], způsob platby: [type]" /></page>', 0, 1, 1, 2, 0, NULL, 0, 1);
-- The account the e-shop XML import (Tasks/Shop/Xml/ImportTask) files its customers and orders under.
INSERT INTO integration_xml (Id, Title) VALUES (1, 'XML import');
INSERT INTO product_availability (Id, Title, MinimalDaysCount, MaximalDaysCount) VALUES (1, 'Skladem', 0, 1), (2, 'Do týdne', 2, 7), (3, 'Na objednávku', 7, 30);
-- Aukro: the seller account of the stand-in (stubs/StandIns, aukro.json) and a few definitions.
INSERT INTO integration_aukro_account (Id, Login, Pass, LastFeedback, LastEventId, LastDealEventId, ListingEnabled, CategoryImportEnabled,
 ProductImportEnabled, StockImportEnabled, SellImportEnabled, BankAccountNumber) VALUES (1, 'ralvaro', 'heslo', 0, 0, 0, 1, 0, 0, 0, 1, '123456789/0800');
INSERT INTO integration_aukro_setting (Id, IdOrderStatusNewItem, OrderVariab, ProductOrderTitle, FeedbackType, FeedbackText, DefaultCountryId,
 ExportCity, ExportZip, ExportIdRegion) VALUES (1, 1, 0, 0, 0, 'Děkujeme za nákup.', 1, 'Praha', '11000', 1);
INSERT INTO definition_integration_aukro_category (Id, ParentId, Name) VALUES (1, NULL, 'Elektronika'), (2, 1, 'Mobilní telefony'), (3, 1, 'Počítače');
INSERT INTO definition_integration_aukro_parameter (Id, Name, Type) VALUES (1, 'Stav', 4);
INSERT INTO definition_integration_aukro_parameter_option (ParameterId, Id, Name) VALUES (1, 1, 'Nové'), (1, 2, 'Použité');
INSERT INTO definition_integration_aukro_category_parameter (Id, CategoryId, ParameterId, Required) VALUES (1, 2, 1, 1), (2, 3, 1, 1);
INSERT INTO definition_integration_aukro_country (Id, CountryCode, Name) VALUES (1, 'CZ', 'Česká republika');
INSERT INTO definition_integration_aukro_shipment (Id, Name, CashOnDelivery, FirstPriceFieldId, NextPriceFieldId, ItemsInPackageFieldId) VALUES
 (1, 'Balík Do ruky', 0, 36, 136, 236), (2, 'Balík Do ruky - dobírka', 1, 37, 137, 237);

-- Mail goes to the local SMTP sink (stubs/start); Czech Post to the stand-in with a test certificate (password "ralvaro").
INSERT INTO setting SET Id = 1, BuyEnabled = 1, BuyDefaultStatusId = 1, CustomerEnabled = 1, OwnerCountryCode = 'CZ',
 ProductDefaultQuantityOptimal = 0, ParcelEnabled = 1, ParcelDefaultWeightUnit = 1, PaymentEnabled = 1, ProductEnabled = 1,
 SellEnabled = 1, SellDefaultPaymentTypeId = 1, ServisEnabled = 1, SynchronizationPriceCoefficient = 1, IntegrationAukroDefaultLength = 2,
 IntegrationAukroImageCollectionEnabled = 0, IntegrationAukroConfiguration = '{}',
 IntegrationCzechPostConfiguration = '{"ServiceUrl":"http://127.0.0.1:19080/services/POLService/v1/","CertificatePassword":"ralvaro","ContractId":1,"CustomerId":"U001","CustomerCardNumber":"1","PostCode":"11000","LocationNumber":1,"DefaultParcelSize":"S","Certificate":"MIIGCQIBAzCCBc8GCSqGSIb3DQEHAaCCBcAEggW8MIIFuDCCArcGCSqGSIb3DQEHBqCCAqgwggKkAgEAMIICnQYJKoZIhvcNAQcBMBwGCiqGSIb3DQEMAQMwDgQInNFgYuVSQTMCAggAgIICcHDZvCPWcH6ndLGyjL8z1Q7vuU6dyzAvrm41emiVMCSebxQ9BewxuUgAtQwAjWquIAQbPLFMoPWJMN54a2PjYdzaouBCUiTzamr/4bSSqskAujiYAI+sFFoQJlI0BQJPytNUHfq1LpJsPMGzHz8PemCd7plG9a8WHlCdHDG9HynyIN7DnprTv17ds5lgVKNAALmtOURUPIV9SPnyzFm9/+LZpL1TiLzx27af3LXJ2u0LSoR64IQ5mcRnKAyJ0rMANKpgT5Vc5PUrS03pNaNYjhufvFtE+gc8eDN7r56Uq+1ufwuKxxir746SZ4/fBoGcxSP7w/ZiJ6BBj5D1vOmZg8A9bCT0dfLtRjdoGPDp7LhOh80BVSI0Xy/qoaPLivP6k0l1mWx2OtyzIzDA3RSlYonNXhtp/Cu4ymHMjtIh7lxOwOYUaDb+2q0GX9+/v7JBD8Tt3WTluL8DvLbubkiq0YxBG88x3vzqJqn1ehNgL0nqfplHUqDvn22EWfws2rFJS8r+XSmAS6JzB9m56mE71BsYUvRtHgJTScHKqfnbaAlcKPjlvZhje8LJH4aqbW9J36nl8/zovczuAi2JXfhbBafVBSJZv7KR0GT6lq1hRqgvmxXYMi0JhwE2zJQI/7GhZvCRb9pYLIJlIkhLagR4dfg678Yn1ayZzbLi/mbT6Z5cHhgKzf+UDQwy43s5eAZbgpNIagZFNcX7rCpD4S6CeCsb0G9ttwV7TpKUwvtv31tw5FRJPX1AvlEjRydZ2jwbYuBwFpUJDsBGDAXlVecZt7VqKeHSGy6ESiaZOeUPw9a1WWjREJEcoaBPIDS6HT5LUjCCAvkGCSqGSIb3DQEHAaCCAuoEggLmMIIC4jCCAt4GCyqGSIb3DQEMCgECoIICpjCCAqIwHAYKKoZIhvcNAQwBAzAOBAg2aJ4g3xBmuwICCAAEggKAGe7kMXU1YTil76MJTQfPUmh5nfrdH81+pkSrSDiW3yEpTiSP3C5esBYslDRoqq+r0nlKJ947U6+C7ZsQ0G4HbqfxK9aVlUyh/7qEh3R+eYBkHXIiivyJmsBYi7BJbL3cZpc6Maz2nMXnF6jYtb1bpvWoFIwv3KE+iH/VgU3SngtyWEWZk2O6u15HIQFeOrKNUxt0OeOX4Rwa5Xo2KApo50KlEF2ib0GRxRtoZ/OP0utp+d4M+ZwvcTqKpG81OcckekfQvtqTNu4ZYjbL+9ijQoBD5waWRrefn3KiVv4QuAjl2JbmRKH4GBiONcee+3NHMVOJdWXROnopn4LO+cTFH9VCXyVdUMYajB8C5RVTDEXMooCSVtynllbMAeCzhKwg6+PzM+rF0gUaBMPlJah3Zu/6cfISvTCeBNcGv2DeaJ7YMqfeOJZF0OfWaXxuNUQWlxO8FQ7X6CWPfNLLEEAWQBJbKhNBaABX3wtOMuBarSC9648KU2MNNzsj2F4gaJYvuetO/wntJp7+AKPgxK8mhjuZaEMQmd2SemaMZ4XsjvTxuZcobnFqRGaGHKpzYq7D8sA2jXD+oDPmFafttHC3Uambt1RYQKu5QNwPktvePzg8yZ1P06lIhvZmEuUPYiB//oJAUjX4gVeM6RZbRUMxFFatTDHmLVkd2OXhOvJF/ppyn1LwnslRrn4f/Kfd+zL799ruYyN5K5SUD+JvCHdXRofK5XeOB0AwVLemAoneJFoVYzskvkhHR3QluMq08tCoN5L4t1ebcZY5s5pz2yaTyh+WBKwRHnx5hwJObuCFLS5qT5A4A5ZDaKm0pU4UzAKYuteHqoJvez0I2nGZ95pWkzElMCMGCSqGSIb3DQEJFTEWBBRBPC0GEPZ7oWrDYAi+LN4x62gK+zAxMCEwCQYFKw4DAhoFAAQUrIGmnK04gXymXcmayU4FuFPeb1sECAlL1HpKN7x+AgIIAA=="}',
 IsUTF8Enabled = 1, MailServer = '127.0.0.1', MailPort = 2525, MailSSL = 0, MailLogin = '', MailPassword = '',
 MailSenderAddress = 'obchod@example.cz', MailSenderName = 'Ukázkový obchod', MailAuthentication = 0, MailSenderNotify = 0,
 ViewFulltextSearch = 1, ViewPageSize = 100, OwnerCompany = 'Ukázkový obchod s.r.o.', OwnerStreet = 'Dlouhá 1', OwnerCity = 'Praha',
 OwnerZip = '11000', OwnerPhone = '+420 111 222 333', OwnerEmail = 'obchod@example.cz', OwnerWww = 'www.example.cz',
 OwnerIco = '12345678', OwnerDic = 'CZ12345678', OwnerLogo = 0x89504e470d0a1a0a0000000d494844520000001000000010080200000090916836000000164944415478da63d0cadf4a126218d530aa61f86a000006014e10a8c3d1be0000000049454e44ae426082, OwnerIsVatPayer = 1, AssemblyEnabled = 1,
 AssemblyQuantityDecimalEnabled = 0, ParcelComposeEnabled = 0, ParcelPriceRound = 0, ParcelPriceSource = 0, ParcelPriceValue = 0,
 ParcelVariabSource = 0, OrderCompletePrepay = 5, OrderCompletePostpay = 5, OrderCompleteParcel = 0, OrderDefaultBankAccountId = 1,
 SellBuyIntegrationEnabled = 0, SellDefaultDeliveryTypeId = 1, SellDefaultStatusId = 1, SellInvoiceCreationOrder = 0, SellItemPriceSource = 0,
 SellItemVatIncluded = 1, SellItemVatRate = 21, SellPostageVatIncluded = 1, SellPostageVatRate = 21, ServisCustomerCompleteStatus = 3,
 ServisCustomerCompleteRemovePrints = 0, InvoiceProformaPercent = 100, FirstStart = 1;

-- Views: the main window's lists (Allow* = 1: template scopes) and the grids the forms open.
CREATE TEMPORARY TABLE seed_view (Id VARCHAR(50), Name VARCHAR(50), Main TINYINT);
INSERT INTO seed_view VALUES ('assembly', 'Sestavy', 1), ('buy', 'Nákupy', 1), ('customer', 'Zákazníci', 1), ('invoice', 'Faktury', 1),
 ('parcel', 'Zásilky', 1), ('payment', 'Platby', 1), ('product', 'Zboží', 1), ('sell', 'Objednávky', 1),
 ('integration_aukro_offer', 'Aukro nabídky', 1), ('servis_customer', 'Reklamace', 1), ('servis_customer_bulk', 'Hromadné reklamace', 1),
 ('servis_dealer', 'Reklamace u dodavatele', 1), ('servis_dealer_bulk', 'Hromadné reklamace u dodavatele', 1),
 ('shop_aukro_deal', 'Aukro prodeje', 1), ('shop_aukro_item', 'Aukro položky', 1),
 ('sell_item', 'Položky objednávky', 0), ('invoice_item', 'Položky faktury', 0), ('buy_item', 'Položky nákupu', 0),
 ('order_item_configuration', 'Konfigurace položky', 0), ('parcel_type', 'Typy zásilek', 0), ('shop', 'E-shopy', 0),
 ('assembly_product', 'Zboží sestavy', 0), ('servis_customer_sum', 'Reklamace zboží', 0), ('servis_dealer_sum', 'Reklamace zboží u dodavatele', 0),
 ('product_serial', 'Sériová čísla', 0), ('product_serial_usage_item_in', 'Sériová čísla', 0), ('product_serial_usage_item_out', 'Sériová čísla', 0),
 ('product_serial_usage', 'Sériová čísla', 0),
 ('product_shop_opencart_product', 'Zboží v e-shopech', 0), ('product_shop_aukro_offer', 'Aukro nabídky zboží', 0),
 ('product_configuration', 'Konfigurace zboží', 0), ('product_parcel', 'Balení zboží', 0), ('buy_item_collection', 'Nákupy zboží', 0),
 ('sell_item_collection', 'Prodeje zboží', 0), ('shop_aukro_product_shipment', 'Aukro doprava', 0), ('order_history', 'Historie objednávky', 0),
 ('product_shop_aukro_deal', 'Aukro prodeje zboží', 0), ('product_shop_aukro_item', 'Aukro položky zboží', 0), ('product_compose', 'Složení', 0),
 ('bank_account', 'Bankovní účty', 0), ('order_parcel', 'Zásilky', 0), ('order_payment', 'Platby', 0),
 ('integration_aukro_shipment', 'Aukro způsoby dopravy', 0), ('parcel_unit', 'Balíky zásilky', 0), ('collection_sell', 'Objednávky', 0),
 ('collection_buy', 'Nákupy', 0), ('email', 'E-maily', 0), ('order_invoice', 'Faktury', 0), ('product_configuration_history', 'Historie konfigurace', 0),
 ('action', 'Akce', 0), ('notification', 'Upozornění', 0),
 ('category_param', 'Parametry kategorie', 0);
INSERT INTO view (Id, Name, AllowPrint, AllowEmail, AllowCsvExport, AllowXmlExport, FirstRow, FirstColumn, CurrentRow, `Offset`, SortOrder)
 SELECT Id, Name, Main, Main, Main, Main, 0, 0, 0, 0, 0 FROM seed_view;

-- Columns: Header (a column of view_<id>, or a property of the rows a grid binds), Title, Type
-- (ViewColumnType: 0 Boolean, 1 Integer, 2 Decimal, 3 Date, 4 String, 5 DateTime) and the width of
-- a column shown by default (0: offered in the view settings only; mandatory ones are read anyway).
CREATE TEMPORARY TABLE seed_column (Seq INT AUTO_INCREMENT PRIMARY KEY, IdView VARCHAR(50), Header VARCHAR(50), Title VARCHAR(50), Type INT, Width INT);
INSERT INTO seed_column (IdView, Header, Title, Type, Width) VALUES
 ('assembly', 'Id', 'Číslo', 1, 60), ('assembly', 'Title', 'Název', 4, 250), ('assembly', 'ProductCount', 'Počet položek', 1, 90),
 ('assembly', 'SellQuantity', 'Prodáno', 1, 70),
 ('buy', 'Id', 'Číslo', 1, 60), ('buy', 'DateCreated', 'Vytvořeno', 3, 80), ('buy', 'Seller', 'Dodavatel', 4, 180),
 ('buy', 'Identifier', 'Číslo dokladu', 4, 100), ('buy', 'Item', 'Zboží', 4, 200), ('buy', 'Quantity', 'Kusů', 1, 50),
 ('buy', 'Price', 'Cena', 2, 80), ('buy', 'Status', 'Stav', 4, 100), ('buy', 'IdStatus', 'Stav (číslo)', 1, 0), ('buy', 'IdFinal', 'Vyřízeno', 0, 0),
 ('buy', 'City', 'Město', 4, 0), ('buy', 'Email', 'E-mail', 4, 0), ('buy', 'Phone', 'Telefon', 4, 0), ('buy', 'Ico', 'IČ', 4, 0),
 ('buy', 'Note', 'Poznámka', 4, 0),
 ('customer', 'Id', 'Číslo', 1, 60), ('customer', 'InvFullName', 'Zákazník', 4, 200), ('customer', 'InvCity', 'Město', 4, 120),
 ('customer', 'Email', 'E-mail', 4, 160), ('customer', 'Phone1', 'Telefon', 4, 100), ('customer', 'Ico', 'IČ', 4, 80),
 ('customer', 'SellCount', 'Objednávky', 1, 70), ('customer', 'InvCompany', 'Firma', 4, 0), ('customer', 'InvName', 'Jméno', 4, 0),
 ('customer', 'InvSurname', 'Příjmení', 4, 0), ('customer', 'InvStreet', 'Ulice', 4, 0), ('customer', 'InvZip', 'PSČ', 4, 0),
 ('customer', 'InvCountryCode', 'Země', 4, 0), ('customer', 'PostFullName', 'Doručit komu', 4, 0), ('customer', 'PostCity', 'Doručit do města', 4, 0),
 ('customer', 'Phone2', 'Telefon 2', 4, 0), ('customer', 'Dic', 'DIČ', 4, 0), ('customer', 'Score', 'Hodnocení', 1, 0), ('customer', 'Seller', 'Dodavatel', 0, 0),
 ('invoice', 'Number', 'Číslo', 4, 90), ('invoice', 'Type', 'Typ', 4, 110), ('invoice', 'DateCreated', 'Vystaveno', 3, 80),
 ('invoice', 'DateDue', 'Splatnost', 3, 80), ('invoice', 'Customer', 'Odběratel', 4, 200), ('invoice', 'Price', 'Částka', 2, 80),
 ('invoice', 'Paid', 'Uhrazeno', 2, 80), ('invoice', 'IdOrder', 'Objednávka', 1, 70), ('invoice', 'Id', 'Pořadí v řadě', 1, 0),
 ('invoice', 'IdPrefix', 'Řada', 4, 0), ('invoice', 'TypeId', 'Typ (číslo)', 1, 0), ('invoice', 'DateTaxed', 'DUZP', 3, 0),
 ('invoice', 'Ico', 'IČ', 4, 0), ('invoice', 'City', 'Město', 4, 0), ('invoice', 'CurrencyCode', 'Měna', 4, 0), ('invoice', 'Note', 'Poznámka', 4, 0),
 ('parcel', 'Id', 'Číslo', 1, 60), ('parcel', 'Status', 'Stav', 4, 90), ('parcel', 'Carrier', 'Dopravce', 4, 100), ('parcel', 'Type', 'Typ', 4, 140),
 ('parcel', 'Code', 'Podací číslo', 4, 120), ('parcel', 'Recipient', 'Příjemce', 4, 180), ('parcel', 'City', 'Město', 4, 110),
 ('parcel', 'Zip', 'PSČ', 4, 60), ('parcel', 'Cash', 'Dobírka', 2, 70), ('parcel', 'IdOrder', 'Objednávka', 1, 70),
 ('parcel', 'IdStatus', 'Stav (číslo)', 1, 0), ('parcel', 'IdParcelCarrier', 'Dopravce (číslo)', 1, 0), ('parcel', 'IdParcelType', 'Typ (číslo)', 1, 0),
 ('parcel', 'IntegrationCzechPostTransactionId', 'Podání České poště', 4, 0), ('parcel', 'Weight', 'Hmotnost (kg)', 2, 0),
 ('parcel', 'Street', 'Ulice', 4, 0), ('parcel', 'CountryCode', 'Země', 4, 0), ('parcel', 'Email', 'E-mail', 4, 0), ('parcel', 'Phone', 'Telefon', 4, 0),
 ('parcel', 'Price', 'Cena', 2, 0), ('parcel', 'Postage', 'Poštovné', 2, 0), ('parcel', 'Variab', 'Variabilní symbol', 4, 0),
 ('parcel', 'IdCustomer', 'Zákazník', 1, 0),
 ('payment', 'Id', 'Číslo', 1, 60), ('payment', 'Source', 'Zdroj', 4, 110), ('payment', 'Date', 'Datum', 3, 80), ('payment', 'Amount', 'Částka', 2, 80),
 ('payment', 'SenderName', 'Plátce', 4, 180), ('payment', 'AccountName', 'Účet', 4, 120), ('payment', 'Variab', 'Variabilní symbol', 4, 100),
 ('payment', 'IdOrder', 'Objednávka', 1, 70), ('payment', 'Invoice', 'Faktura', 4, 90), ('payment', 'TypeId', 'Typ (číslo)', 1, 0),
 ('payment', 'FromAccount', 'Z účtu', 4, 0), ('payment', 'Message', 'Zpráva', 4, 0),
 ('product', 'Id', 'Číslo', 1, 60), ('product', 'Title', 'Název', 4, 250), ('product', 'Code', 'Kód', 4, 100), ('product', 'SKU', 'SKU', 4, 90),
 ('product', 'Place', 'Umístění', 4, 80), ('product', 'Price', 'Cena', 2, 80), ('product', 'StockQuantity', 'Skladem', 1, 60),
 ('product', 'AvailableQuantity', 'K dispozici', 1, 70), ('product', 'IncomingQuantity', 'Objednáno', 1, 70), ('product', 'QuantityToOrder', 'Objednat', 1, 60),
 ('product', 'Enabled', 'Aktivní', 0, 0), ('product', 'EAN', 'EAN', 4, 0), ('product', 'Vat', 'DPH', 1, 0), ('product', 'Category', 'Kategorie', 4, 0),
 ('product', 'OutgoingQuantity', 'Rezervováno', 1, 0), ('product', 'MissingQuantity', 'Chybí', 1, 0), ('product', 'QuantityOptimal', 'Optimální zásoba', 1, 0),
 ('product', 'QuantityError', 'Chyba skladu', 0, 0), ('product', 'ActionCount', 'Akce', 1, 0), ('product', 'Date', 'Datum', 3, 0), ('product', 'Note', 'Poznámka', 4, 0),
 ('sell', 'Id', 'Číslo', 1, 70), ('sell', 'DateCreated', 'Vytvořeno', 3, 80), ('sell', 'Customer', 'Zákazník', 4, 180), ('sell', 'Item', 'Zboží', 4, 200),
 ('sell', 'Price', 'Cena', 2, 80), ('sell', 'Paid', 'Zaplaceno', 2, 80), ('sell', 'Status', 'Stav', 4, 110), ('sell', 'Delivery', 'Doprava', 4, 120),
 ('sell', 'Payment', 'Platba', 4, 90), ('sell', 'Availability', 'Dostupnost', 4, 90), ('sell', 'MailCount', 'E-maily', 1, 60),
 ('sell', 'IdStatus', 'Stav (číslo)', 1, 0), ('sell', 'IdFinal', 'Vyřízeno', 0, 0), ('sell', 'IdDelivery', 'Doprava (číslo)', 1, 0),
 ('sell', 'IdPayment', 'Platba (číslo)', 1, 0), ('sell', 'DateSent', 'Odesláno', 5, 0), ('sell', 'Email', 'E-mail', 4, 0), ('sell', 'Phone', 'Telefon', 4, 0),
 ('sell', 'City', 'Město', 4, 0), ('sell', 'Variab', 'Variabilní symbol', 4, 0), ('sell', 'Identifier', 'Identifikátor', 4, 0), ('sell', 'Note', 'Poznámka', 4, 0),
 ('sell', 'CustomerScore', 'Hodnocení zákazníka', 1, 0), ('sell', 'ActionCount', 'Akce', 1, 0), ('sell', 'HasPaymentWithoutTaxInvoice', 'Platba bez daňového dokladu', 0, 0),
 ('sell', 'ShopOrderCode', 'Objednávka z e-shopu', 1, 0), ('sell', 'Flag', 'Příznaky', 4, 0), ('sell', 'Invoice', 'Faktury', 4, 0),
 ('integration_aukro_offer', 'Id', 'Číslo', 1, 60), ('integration_aukro_offer', 'Title', 'Název', 4, 250), ('integration_aukro_offer', 'Account', 'Účet', 4, 100),
 ('integration_aukro_offer', 'Category', 'Kategorie', 4, 150), ('integration_aukro_offer', 'Quantity', 'Množství', 1, 60),
 ('integration_aukro_offer', 'PriceBuyNow', 'Cena Kup teď', 2, 80), ('integration_aukro_offer', 'PriceStart', 'Vyvolávací cena', 2, 80),
 ('integration_aukro_offer', 'ItemCount', 'Vystaveno', 1, 60), ('integration_aukro_offer', 'Date', 'Datum', 5, 110),
 ('integration_aukro_offer', 'AccountId', 'Účet (číslo)', 1, 0), ('integration_aukro_offer', 'IdCategory', 'Kategorie (číslo)', 1, 0),
 ('integration_aukro_offer', 'IdProduct', 'Zboží (číslo)', 1, 0), ('integration_aukro_offer', 'Product', 'Zboží', 4, 0),
 ('servis_customer', 'Id', 'Číslo', 1, 60), ('servis_customer', 'Identifier', 'Číslo reklamace', 4, 100), ('servis_customer', 'Status', 'Stav', 4, 100),
 ('servis_customer', 'Customer', 'Zákazník', 4, 180), ('servis_customer', 'ProductInTitle', 'Reklamované zboží', 4, 200),
 ('servis_customer', 'ProductInDate', 'Přijato', 3, 80), ('servis_customer', 'RemainingDaysCount', 'Zbývá dní', 1, 70), ('servis_customer', 'Solution', 'Řešení', 4, 150),
 ('servis_customer', 'IdStatus', 'Stav (číslo)', 1, 0), ('servis_customer', 'IdFinal', 'Vyřízeno', 0, 0), ('servis_customer', 'Phone', 'Telefon', 4, 0),
 ('servis_customer', 'Email', 'E-mail', 4, 0), ('servis_customer', 'ProductInDefect', 'Závada', 4, 0), ('servis_customer', 'ProductInRequest', 'Požadavek', 4, 0),
 ('servis_customer', 'ProductOutTitle', 'Vrácené zboží', 4, 0), ('servis_customer', 'ProductOutDate', 'Vráceno', 3, 0),
 ('servis_customer', 'IdBulk', 'Hromadná reklamace', 1, 0), ('servis_customer', 'Note', 'Poznámka', 4, 0),
 ('servis_dealer', 'Id', 'Číslo', 1, 60), ('servis_dealer', 'Identifier', 'Číslo reklamace', 4, 100), ('servis_dealer', 'Status', 'Stav', 4, 100),
 ('servis_dealer', 'Customer', 'Dodavatel', 4, 180), ('servis_dealer', 'ProductOutTitle', 'Reklamované zboží', 4, 200),
 ('servis_dealer', 'ProductOutDate', 'Odesláno', 3, 80), ('servis_dealer', 'RemainingDaysCount', 'Zbývá dní', 1, 70), ('servis_dealer', 'Solution', 'Řešení', 4, 150),
 ('servis_dealer', 'IdStatus', 'Stav (číslo)', 1, 0), ('servis_dealer', 'IdFinal', 'Vyřízeno', 0, 0), ('servis_dealer', 'Phone', 'Telefon', 4, 0),
 ('servis_dealer', 'Email', 'E-mail', 4, 0), ('servis_dealer', 'ProductOutDefect', 'Závada', 4, 0), ('servis_dealer', 'ProductOutRequest', 'Požadavek', 4, 0),
 ('servis_dealer', 'ProductInTitle', 'Vrácené zboží', 4, 0), ('servis_dealer', 'ProductInDate', 'Vráceno', 3, 0),
 ('servis_dealer', 'IdBulk', 'Hromadná reklamace', 1, 0), ('servis_dealer', 'Note', 'Poznámka', 4, 0),
 ('servis_customer_bulk', 'Id', 'Číslo', 1, 60), ('servis_customer_bulk', 'Identifier', 'Číslo reklamace', 4, 100), ('servis_customer_bulk', 'Date', 'Datum', 3, 80),
 ('servis_customer_bulk', 'Customer', 'Zákazník', 4, 200), ('servis_customer_bulk', 'ItemCount', 'Položek', 1, 60),
 ('servis_customer_bulk', 'RemainingDaysCount', 'Zbývá dní', 1, 70), ('servis_customer_bulk', 'IdFinal', 'Vyřízeno', 0, 0),
 ('servis_customer_bulk', 'Phone', 'Telefon', 4, 0), ('servis_customer_bulk', 'Email', 'E-mail', 4, 0), ('servis_customer_bulk', 'Note', 'Poznámka', 4, 0),
 ('servis_dealer_bulk', 'Id', 'Číslo', 1, 60), ('servis_dealer_bulk', 'Identifier', 'Číslo reklamace', 4, 100), ('servis_dealer_bulk', 'Date', 'Datum', 3, 80),
 ('servis_dealer_bulk', 'Customer', 'Dodavatel', 4, 200), ('servis_dealer_bulk', 'ItemCount', 'Položek', 1, 60),
 ('servis_dealer_bulk', 'RemainingDaysCount', 'Zbývá dní', 1, 70), ('servis_dealer_bulk', 'IdFinal', 'Vyřízeno', 0, 0),
 ('servis_dealer_bulk', 'Phone', 'Telefon', 4, 0), ('servis_dealer_bulk', 'Email', 'E-mail', 4, 0), ('servis_dealer_bulk', 'Note', 'Poznámka', 4, 0),
 ('shop_aukro_deal', 'Id', 'Číslo', 1, 90), ('shop_aukro_deal', 'Date', 'Datum', 5, 120), ('shop_aukro_deal', 'ItemId', 'Položka', 1, 90),
 ('shop_aukro_deal', 'Title', 'Název', 4, 220), ('shop_aukro_deal', 'Quantity', 'Kusů', 1, 50), ('shop_aukro_deal', 'Price', 'Cena', 2, 80),
 ('shop_aukro_deal', 'Customer', 'Kupující', 4, 120), ('shop_aukro_deal', 'IdSell', 'Objednávka', 1, 70), ('shop_aukro_deal', 'FeedbackAdded', 'Hodnoceno', 0, 70),
 ('shop_aukro_deal', 'IdAccount', 'Účet (číslo)', 1, 0),
 ('shop_aukro_item', 'Id', 'Číslo', 1, 90), ('shop_aukro_item', 'Title', 'Název', 4, 220), ('shop_aukro_item', 'Status', 'Stav', 4, 90),
 ('shop_aukro_item', 'Account', 'Účet', 4, 100), ('shop_aukro_item', 'Category', 'Kategorie', 4, 150), ('shop_aukro_item', 'Price', 'Cena', 2, 80),
 ('shop_aukro_item', 'Quantity', 'Kusů', 1, 50), ('shop_aukro_item', 'BidCount', 'Nabídek', 1, 60), ('shop_aukro_item', 'DateStart', 'Začátek', 5, 120),
 ('shop_aukro_item', 'DateEnd', 'Konec', 5, 120), ('shop_aukro_item', 'IdStatus', 'Stav (číslo)', 1, 0), ('shop_aukro_item', 'IdAccount', 'Účet (číslo)', 1, 0),
 ('shop_aukro_item', 'IntegrationAukroCategoryId', 'Kategorie (číslo)', 1, 0), ('shop_aukro_item', 'ProductId', 'Zboží (číslo)', 1, 0),
 ('shop_aukro_item', 'OfferId', 'Nabídka (číslo)', 1, 0), ('shop_aukro_item', 'CancelRequested', 'Ukončení vyžádáno', 0, 0), ('shop_aukro_item', 'DealCount', 'Prodejů', 1, 0),
 ('sell_item', 'Title', 'Název', 4, 250), ('sell_item', 'DisplayQuantity', 'Kusů', 1, 50), ('sell_item', 'Price', 'Cena', 2, 80),
 ('sell_item', 'Availability', 'Dostupnost', 4, 90), ('sell_item', 'SKU', 'SKU', 4, 0), ('sell_item', 'EAN', 'EAN', 4, 0), ('sell_item', 'Place', 'Umístění', 4, 0),
 ('sell_item', 'ParameterString', 'Parametry', 4, 0), ('sell_item', 'Date', 'Datum', 5, 0), ('sell_item', 'IntegrationAukroItemId', 'Aukro položka', 4, 0),
 ('invoice_item', 'Title', 'Název', 4, 300), ('invoice_item', 'Quantity', 'Kusů', 1, 50), ('invoice_item', 'Price', 'Cena', 2, 80),
 ('buy_item', 'Title', 'Název', 4, 250), ('buy_item', 'Code', 'Kód', 4, 90), ('buy_item', 'DisplayQuantity', 'Kusů', 1, 50), ('buy_item', 'Price', 'Cena', 2, 80),
 ('buy_item', 'SKU', 'SKU', 4, 0), ('buy_item', 'EAN', 'EAN', 4, 0), ('buy_item', 'Place', 'Umístění', 4, 0), ('buy_item', 'ParameterString', 'Parametry', 4, 0),
 ('buy_item', 'ProductQUantityStock', 'Skladem', 1, 0), ('buy_item', 'ProductQuantityBuyOngoing', 'Objednáno', 1, 0), ('buy_item', 'ProductModel', 'Model', 4, 0),
 ('buy_item', 'Date', 'Datum', 5, 0),
 ('order_item_configuration', 'Code', 'Kód', 4, 100), ('order_item_configuration', 'Parameter', 'Parametr', 4, 200), ('order_item_configuration', 'Quantity', 'Kusů', 1, 50),
 ('parcel_type', 'Value', 'Typ zásilky', 4, 250),
 ('shop', 'Title', 'Název', 4, 150), ('shop', 'Domain', 'Doména', 4, 150), ('shop', 'Type', 'Typ', 4, 90), ('shop', 'SynchronizationEnabled', 'Synchronizace', 0, 90),
 ('assembly_product', 'Title', 'Název', 4, 250), ('assembly_product', 'Quantity', 'Množství', 1, 70),
 ('servis_customer_sum', 'Id', 'Číslo', 1, 60), ('servis_customer_sum', 'Identifier', 'Číslo reklamace', 4, 100), ('servis_customer_sum', 'StatusValue', 'Stav', 4, 90),
 ('servis_customer_sum', 'ProductInTitle', 'Reklamované zboží', 4, 180), ('servis_customer_sum', 'ProductInDate', 'Přijato', 5, 80),
 ('servis_customer_sum', 'ProductOutTitle', 'Vrácené zboží', 4, 150), ('servis_customer_sum', 'Solution', 'Řešení', 4, 150),
 ('servis_dealer_sum', 'Id', 'Číslo', 1, 60), ('servis_dealer_sum', 'Identifier', 'Číslo reklamace', 4, 100), ('servis_dealer_sum', 'StatusValue', 'Stav', 4, 90),
 ('servis_dealer_sum', 'ProductOutTitle', 'Reklamované zboží', 4, 180), ('servis_dealer_sum', 'ProductOutDate', 'Odesláno', 5, 80),
 ('servis_dealer_sum', 'ProductInTitle', 'Vrácené zboží', 4, 150), ('servis_dealer_sum', 'Solution', 'Řešení', 4, 150),
 ('product_serial', 'Value', 'Sériové číslo', 4, 150), ('product_serial', 'GradeName', 'Stav', 4, 90), ('product_serial', 'Package', 'Balení', 4, 120),
 ('product_serial', 'Note', 'Poznámka', 4, 200),
 ('product_serial_usage_item_in', 'Value', 'Sériové číslo', 4, 150), ('product_serial_usage_item_in', 'GradeName', 'Stav', 4, 60),
 ('product_serial_usage_item_in', 'Package', 'Balení', 4, 100), ('product_serial_usage_item_in', 'Note', 'Poznámka', 4, 150),
 ('product_serial_usage_item_out', 'Value', 'Sériové číslo', 4, 150), ('product_serial_usage_item_out', 'GradeName', 'Stav', 4, 60),
 ('product_serial_usage_item_out', 'Package', 'Balení', 4, 100), ('product_serial_usage_item_out', 'Note', 'Poznámka', 4, 150),
 ('product_serial_usage', 'Value', 'Sériové číslo', 4, 150), ('product_serial_usage', 'GradeName', 'Stav', 4, 60),
 ('product_shop_opencart_product', 'ShopId', 'E-shop', 1, 60), ('product_shop_opencart_product', 'Id', 'Číslo v e-shopu', 4, 100),
 ('product_shop_opencart_product', 'Title', 'Název', 4, 250), ('product_shop_opencart_product', 'Quantity', 'Kusů', 1, 50),
 ('product_shop_opencart_product', 'Enabled', 'Aktivní', 0, 60),
 ('product_shop_aukro_offer', 'Id', 'Číslo', 1, 60), ('product_shop_aukro_offer', 'Title', 'Název', 4, 250), ('product_shop_aukro_offer', 'CategoryString', 'Kategorie', 4, 150),
 ('product_shop_aukro_offer', 'PriceString', 'Cena', 4, 80), ('product_shop_aukro_offer', 'QuantityString', 'Kusů', 4, 50), ('product_shop_aukro_offer', 'StatusString', 'Stav', 4, 90),
 ('product_configuration', 'Id', 'Číslo', 1, 60), ('product_configuration', 'Code', 'Kód', 4, 120), ('product_configuration', 'SKU', 'SKU', 4, 90),
 ('product_configuration', 'EAN', 'EAN', 4, 110), ('product_configuration', 'QuantityStock', 'Skladem', 2, 60),
 ('product_configuration', 'QuantityAvailable', 'K dispozici', 2, 70), ('product_configuration', 'Enabled', 'Aktivní', 0, 60),
 ('product_parcel', 'Title', 'Název', 4, 150), ('product_parcel', 'Weight', 'Hmotnost', 2, 70), ('product_parcel', 'SizeWidth', 'Šířka', 2, 60),
 ('product_parcel', 'SizeHeight', 'Výška', 2, 60), ('product_parcel', 'SizeDepth', 'Hloubka', 2, 60),
 ('buy_item_collection', 'Date', 'Datum', 5, 80), ('buy_item_collection', 'Seller', 'Dodavatel', 4, 180), ('buy_item_collection', 'BuyStatus', 'Stav', 4, 100),
 ('buy_item_collection', 'Code', 'Kód', 4, 90), ('buy_item_collection', 'Quantity', 'Kusů', 1, 50), ('buy_item_collection', 'Price', 'Cena', 2, 80),
 ('sell_item_collection', 'Date', 'Datum', 5, 80), ('sell_item_collection', 'IdSell', 'Objednávka', 1, 70), ('sell_item_collection', 'Customer', 'Zákazník', 4, 180),
 ('sell_item_collection', 'SellStatus', 'Stav', 4, 100), ('sell_item_collection', 'Quantity', 'Kusů', 1, 50), ('sell_item_collection', 'Price', 'Cena', 2, 80),
 ('shop_aukro_product_shipment', 'Title', 'Způsob dopravy', 4, 200), ('shop_aukro_product_shipment', 'PriceFirst', 'První kus', 2, 70),
 ('shop_aukro_product_shipment', 'PriceNext', 'Další kus', 2, 70), ('shop_aukro_product_shipment', 'ItemsInPackage', 'Kusů v balíku', 1, 80),
 ('shop_aukro_product_shipment', 'CashOnDelivery', 'Dobírka', 0, 60),
 ('order_history', 'Date', 'Datum', 5, 120), ('order_history', 'Message', 'Událost', 4, 400),
 ('product_shop_aukro_deal', 'Id', 'Číslo', 1, 90), ('product_shop_aukro_deal', 'Date', 'Datum', 5, 120),
 ('product_shop_aukro_deal', 'IntegrationAukroItemId', 'Položka', 1, 90), ('product_shop_aukro_deal', 'Quantity', 'Kusů', 1, 50),
 ('product_shop_aukro_deal', 'FeedbackAdded', 'Hodnoceno', 0, 70),
 ('product_shop_aukro_item', 'Id', 'Číslo', 1, 90), ('product_shop_aukro_item', 'Title', 'Název', 4, 220), ('product_shop_aukro_item', 'Status', 'Stav', 4, 90),
 ('product_shop_aukro_item', 'Price', 'Cena', 2, 80), ('product_shop_aukro_item', 'Quantity', 'Kusů', 1, 50), ('product_shop_aukro_item', 'BidCount', 'Nabídek', 1, 60),
 ('product_shop_aukro_item', 'DateStartLocalString', 'Začátek', 4, 120), ('product_shop_aukro_item', 'DateEndLocalString', 'Konec', 4, 120),
 ('product_compose', 'Title', 'Název', 4, 250), ('product_compose', 'Quantity', 'Kusů', 1, 50),
 ('bank_account', 'Name', 'Název', 4, 150), ('bank_account', 'Account', 'Číslo účtu', 4, 120), ('bank_account', 'Bank', 'Kód banky', 4, 70),
 ('bank_account', 'IBAN', 'IBAN', 4, 0), ('bank_account', 'Balance', 'Zůstatek', 2, 90),
 ('order_parcel', 'Id', 'Číslo', 1, 60), ('order_parcel', 'Company', 'Firma', 4, 120), ('order_parcel', 'Name', 'Jméno', 4, 90),
 ('order_parcel', 'Surname', 'Příjmení', 4, 100), ('order_parcel', 'City', 'Město', 4, 100), ('order_parcel', 'Zip', 'PSČ', 4, 60),
 ('order_parcel', 'Price', 'Cena', 2, 70), ('order_parcel', 'Cash', 'Dobírka', 2, 70), ('order_parcel', 'Barcode', 'Podací číslo', 4, 110),
 ('order_parcel', 'StatusName', 'Stav', 4, 90),
 ('order_payment', 'Id', 'Číslo', 1, 60), ('order_payment', 'Date', 'Datum', 5, 80), ('order_payment', 'Amount', 'Částka', 2, 80),
 ('order_payment', 'SourceName', 'Zdroj', 4, 100), ('order_payment', 'SenderName', 'Plátce', 4, 160), ('order_payment', 'AccountName', 'Účet', 4, 120),
 ('integration_aukro_shipment', 'Name', 'Způsob dopravy', 4, 250), ('integration_aukro_shipment', 'CashOnDelivery', 'Dobírka', 0, 60),
 ('parcel_unit', 'Id', 'Číslo', 1, 60), ('parcel_unit', 'Code', 'Podací číslo', 4, 120), ('parcel_unit', 'Weight', 'Hmotnost', 2, 70),
 ('collection_sell', 'Id', 'Číslo', 1, 70), ('collection_sell', 'Date', 'Vytvořeno', 5, 80), ('collection_sell', 'Customer', 'Zákazník', 4, 180),
 ('collection_sell', 'Item', 'Zboží', 4, 200), ('collection_sell', 'Price', 'Cena', 2, 80), ('collection_sell', 'Status', 'Stav', 4, 100),
 ('collection_sell', 'Delivery', 'Doprava', 4, 120), ('collection_sell', 'Payment', 'Platba', 4, 90),
 ('collection_buy', 'Id', 'Číslo', 1, 60), ('collection_buy', 'Date', 'Vytvořeno', 5, 80), ('collection_buy', 'Seller', 'Dodavatel', 4, 180),
 ('collection_buy', 'Identifier', 'Číslo dokladu', 4, 100), ('collection_buy', 'Item', 'Zboží', 4, 200), ('collection_buy', 'Quantity', 'Kusů', 1, 50),
 ('collection_buy', 'Price', 'Cena', 2, 80), ('collection_buy', 'Status', 'Stav', 4, 100),
 ('email', 'Id', 'Číslo', 1, 60), ('email', 'Date', 'Odesláno', 5, 120), ('email', 'Recipient', 'Příjemce', 4, 180), ('email', 'Subject', 'Předmět', 4, 250),
 ('email', 'Attachment', 'Příloha', 4, 150),
 ('order_invoice', 'Number', 'Číslo', 4, 90), ('order_invoice', 'Type', 'Typ', 4, 110), ('order_invoice', 'DateCreated', 'Vystaveno', 5, 80),
 ('order_invoice', 'DateTaxed', 'DUZP', 5, 80), ('order_invoice', 'Price', 'Částka', 2, 80), ('order_invoice', 'Status', 'Stav', 4, 100),
 ('product_configuration_history', 'Id', 'Číslo', 1, 60), ('product_configuration_history', 'Date', 'Datum', 5, 80),
 ('product_configuration_history', 'Source', 'Doklad', 4, 120), ('product_configuration_history', 'Title', 'Název', 4, 250),
 ('product_configuration_history', 'Quantity', 'Kusů', 1, 50),
 ('action', 'Id', 'Číslo', 1, 60), ('action', 'Title', 'Akce', 4, 350),
 ('notification', 'Date', 'Datum', 5, 120), ('notification', 'Title', 'Upozornění', 4, 180), ('notification', 'Description', 'Popis', 4, 420),
 ('category_param', 'Name', 'Název', 4, 250);
INSERT INTO view_column (IdView, Header, Title, Type) SELECT IdView, Header, Title, Type FROM seed_column ORDER BY Seq;
INSERT INTO view_column_user (Id, `Index`, Width)
 SELECT c.Id, ROW_NUMBER() OVER (PARTITION BY c.IdView ORDER BY c.Id) - 1, s.Width
 FROM view_column c JOIN seed_column s ON s.IdView = c.IdView AND s.Header = c.Header WHERE s.Width > 0;
-- The main lists open sorted by Id, newest first.
UPDATE view v JOIN view_column c ON c.IdView = v.Id AND c.Header = 'Id' SET v.IdSortColumn = c.Id WHERE v.Id IN (SELECT Id FROM seed_view WHERE Main = 1);
DROP TEMPORARY TABLE seed_view, seed_column;
SET FOREIGN_KEY_CHECKS = 1;
