-- Stored procedures the code CALLs (004 Context, 012 Context, 001 view controllers and printing).
-- The callers run each CALL in a transaction of their own (EF's ExecuteSqlCommand), so none opens one.
SET NAMES utf8mb4 COLLATE utf8mb4_czech_ci;
-- External (Aukro) fingerprints kept against an entity key: p_lazy_set_entity_uuid.
CREATE TABLE cache_entity_uuid (Entity VARCHAR(64) NOT NULL, `Key` VARCHAR(128) NOT NULL, UUID BIGINT NOT NULL, PRIMARY KEY (Entity, `Key`));
DELIMITER //

-- Refreshes the named cache and returns a data version (read as Guid) for the view caches of
-- 004 Context. The list views are live, so every call returns a new version: a cached page is never
-- served stale. 'sell'/'sell_action' fill cache_sell_action with the sell actions still to do on open
-- sells: the rule holds (no prefix, or the sell has an invoice with it) and some effect of the action
-- is missing (its invoice, status, flag or parcel); 'product'/'product_action' fill
-- cache_product_action with the products a shop-product action has not yet put into its shop.
-- 'product_quantity' needs no refresh: v_ui_product_quantity is live.
CREATE PROCEDURE p_lazy_get_cache_uuid(IN cache VARCHAR(64))
BEGIN
  IF cache IN ('sell', 'sell_action') THEN
    DELETE FROM cache_sell_action;
    INSERT INTO cache_sell_action (ActionRuleId, SellId)
    SELECT a.Id, s.Id FROM sell_action a JOIN sell_action_rule r ON r.ActionId = a.Id JOIN sell s
      JOIN sell_status ss ON ss.Id = s.IdStatus AND ss.Final = 0
    WHERE (r.HasInvoiceWithPrefixId IS NULL OR EXISTS (SELECT * FROM invoice i WHERE i.IdOrder = s.Id AND i.IdPrefix = r.HasInvoiceWithPrefixId))
      AND ((a.CreateInvoicePrefixId IS NOT NULL AND NOT EXISTS (SELECT * FROM invoice i WHERE i.IdOrder = s.Id AND i.IdPrefix = a.CreateInvoicePrefixId))
        OR (a.ChangeStatusId IS NOT NULL AND s.IdStatus <> a.ChangeStatusId)
        OR (a.Setflag IS NOT NULL AND NOT EXISTS (SELECT * FROM sell_flag f WHERE f.SellId = s.Id AND f.Value = a.Setflag))
        OR (a.CreateParcel = 1 AND NOT EXISTS (SELECT * FROM parcel p WHERE p.IdOrder = s.Id)));
  END IF;
  IF cache IN ('product', 'product_action') THEN
    DELETE FROM cache_product_action;
    INSERT INTO cache_product_action (ActionRuleId, ProductId)
    SELECT a.Id, p.Id FROM product_action a JOIN product p ON p.Enabled = 1
    WHERE NOT EXISTS (SELECT * FROM integration_shop_product i WHERE i.ShopId = a.CreateIntegrationShopProductByShopId AND i.ProductId = p.Id)
      AND a.CreateIntegrationShopProductByShopId IS NOT NULL;
  END IF;
  SELECT UUID() AS UUID;
END//

CREATE PROCEDURE p_lazy_set_entity_uuid(IN entity VARCHAR(64), IN entityKey VARCHAR(128), IN fingerprint BIGINT)
  INSERT INTO cache_entity_uuid (Entity, `Key`, UUID) VALUES (entity, entityKey, fingerprint) ON DUPLICATE KEY UPDATE UUID = fingerprint//

-- Running items of the account, without bids and not yet asked to end, whose product is disabled or has nothing available.
CREATE PROCEDURE p_ui_get_integration_aukro_item_to_cancel(IN account INT)
  SELECT i.Id FROM integration_aukro_item i JOIN product p ON p.Id = i.ProductId JOIN v_ui_product_quantity q ON q.Id = p.Id
  WHERE i.IdAccount = account AND i.CancelRequested = 0 AND COALESCE(i.BidCount, 0) = 0
    AND i.DateStart <= UTC_TIMESTAMP() AND (i.DateEnd IS NULL OR i.DateEnd > UTC_TIMESTAMP())
    AND (COALESCE(p.Enabled, 0) = 0 OR q.AvailableQuantity <= 0)//

-- Running items of the account whose offer asks another title, price or quantity (the offer's
-- quantity, else what is available) than the item has; UUID fingerprints that wanted state, and an
-- item whose stored fingerprint (p_lazy_set_entity_uuid 'integration_aukro_item') already matches is left out.
CREATE PROCEDURE p_ui_get_integration_aukro_item_to_modify(IN account INT)
  SELECT Id, UUID FROM (
    SELECT i.Id, CAST(CRC32(CONCAT_WS('|', o.Title, o.PriceBuyNow, COALESCE(o.Quantity, q.AvailableQuantity))) AS SIGNED) AS UUID,
      i.Title <> o.Title OR i.Price <> COALESCE(o.PriceBuyNow, i.Price) OR i.Quantity <> COALESCE(o.Quantity, q.AvailableQuantity) AS Changed
    FROM integration_aukro_item i JOIN integration_aukro_offer o ON o.Id = i.OfferId JOIN v_ui_product_quantity q ON q.Id = o.IdProduct
    WHERE i.IdAccount = account AND i.CancelRequested = 0 AND i.DateStart <= UTC_TIMESTAMP()
      AND (i.DateEnd IS NULL OR i.DateEnd > UTC_TIMESTAMP()) AND q.AvailableQuantity > 0) x
  WHERE Changed AND NOT EXISTS (SELECT * FROM cache_entity_uuid e
    WHERE e.Entity = 'integration_aukro_item' AND e.`Key` = CAST(x.Id AS CHAR) AND e.UUID = x.UUID)//

-- Offers of the account with an enabled product, something to sell and no planned or running item.
CREATE PROCEDURE p_ui_get_integration_aukro_offer_to_list(IN account INT)
  SELECT o.Id FROM integration_aukro_offer o JOIN product p ON p.Id = o.IdProduct JOIN v_ui_product_quantity q ON q.Id = p.Id
  WHERE o.AccountId = account AND p.Enabled = 1 AND COALESCE(o.Quantity, q.AvailableQuantity) > 0 AND q.AvailableQuantity > 0
    AND NOT EXISTS (SELECT * FROM integration_aukro_item i WHERE i.OfferId = o.Id AND (i.DateEnd IS NULL OR i.DateEnd > UTC_TIMESTAMP()))//

-- Enabled products of the shop whose shop quantity differs from what is available: the change to make.
CREATE PROCEDURE p_ui_get_integration_shop_product_to_modify(IN shop INT)
  SELECT i.Id, f_int(q.AvailableQuantity - i.Quantity) AS QuantityChange
  FROM integration_shop_product i JOIN v_ui_product_quantity q ON q.Id = i.ProductId
  WHERE i.ShopId = shop AND i.Enabled = 1 AND q.AvailableQuantity <> i.Quantity//

CREATE PROCEDURE p_entity_set_sell_flag(IN sale INT, IN flag VARCHAR(128))
  INSERT INTO sell_flag (SellId, Value) SELECT sale, flag FROM DUAL
  WHERE NOT EXISTS (SELECT * FROM sell_flag f WHERE f.SellId = sale AND f.Value = flag)//

-- Moves everything of the source sell to the target (items, payments, invoices, parcels, mails,
-- SMS, history, flags, shop orders) and deletes the source.
CREATE PROCEDURE proc_merge_sell(IN sourceId INT, IN targetId INT)
BEGIN
  IF NOT EXISTS (SELECT * FROM sell WHERE Id = targetId) OR sourceId = targetId THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Invalid target sell';
  END IF;
  UPDATE sell_item SET IdSell = targetId WHERE IdSell = sourceId;
  UPDATE payment SET IdOrder = targetId WHERE IdOrder = sourceId;
  UPDATE invoice SET IdOrder = targetId WHERE IdOrder = sourceId;
  UPDATE parcel SET IdOrder = targetId WHERE IdOrder = sourceId;
  UPDATE mail SET SellId = targetId WHERE SellId = sourceId;
  UPDATE sms SET SellId = targetId WHERE SellId = sourceId;
  UPDATE sell_history SET IdOrder = targetId WHERE IdOrder = sourceId;
  UPDATE IGNORE sell_flag SET SellId = targetId WHERE SellId = sourceId;
  UPDATE integration_shop_order SET SellId = targetId WHERE SellId = sourceId;
  UPDATE integration_xml_order SET IdOrder = targetId WHERE IdOrder = sourceId;
  INSERT INTO sell_history (IdOrder, Date, Message) VALUES (targetId, NOW(), CONCAT('Sloučeno s objednávkou ', sourceId));
  DELETE FROM sell WHERE Id = sourceId;
END//

-- Points everything of the source product at the target and deletes the source; rows the target
-- already has (titles, prices, categories, ...) stay the target's.
CREATE PROCEDURE proc_merge_product(IN sourceId INT, IN targetId INT)
BEGIN
  IF NOT EXISTS (SELECT * FROM product WHERE Id = targetId) OR sourceId = targetId THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Invalid target product';
  END IF;
  UPDATE sell_item SET IdProduct = targetId WHERE IdProduct = sourceId;
  UPDATE buy_item SET IdProduct = targetId WHERE IdProduct = sourceId;
  UPDATE product_unit SET ProductId = targetId WHERE ProductId = sourceId;
  UPDATE servis_customer SET IdProductIn = targetId WHERE IdProductIn = sourceId;
  UPDATE servis_customer SET IdProductOut = targetId WHERE IdProductOut = sourceId;
  UPDATE servis_dealer SET IdProductIn = targetId WHERE IdProductIn = sourceId;
  UPDATE servis_dealer SET IdProductOut = targetId WHERE IdProductOut = sourceId;
  UPDATE integration_aukro_item SET ProductId = targetId WHERE ProductId = sourceId;
  UPDATE integration_aukro_offer SET IdProduct = targetId WHERE IdProduct = sourceId;
  UPDATE integration_shop_product SET ProductId = targetId WHERE ProductId = sourceId;
  UPDATE integration_shop_product_configuration SET ProductId = targetId WHERE ProductId = sourceId;
  UPDATE product_image SET ProductId = targetId WHERE ProductId = sourceId;
  UPDATE product_parcel SET IdProduct = targetId WHERE IdProduct = sourceId;
  UPDATE product_parameter SET ProductId = targetId WHERE ProductId = sourceId;
  UPDATE product_parameter_value SET ProductId = targetId WHERE ProductId = sourceId;
  UPDATE product SET ParentProductId = IF(Id = targetId, NULL, targetId) WHERE ParentProductId = sourceId;
  UPDATE IGNORE assembly_product SET IdProduct = targetId WHERE IdProduct = sourceId;
  UPDATE IGNORE product_category SET ProductId = targetId WHERE ProductId = sourceId;
  UPDATE IGNORE product_delivery_type SET ProductId = targetId WHERE ProductId = sourceId;
  UPDATE IGNORE product_delivery_and_payment_type SET ProductId = targetId WHERE ProductId = sourceId;
  UPDATE IGNORE product_price SET IdProduct = targetId WHERE IdProduct = sourceId;
  UPDATE IGNORE product_title SET IdProduct = targetId WHERE IdProduct = sourceId;
  UPDATE IGNORE product_serial_compose SET IdProduct = targetId WHERE IdProduct = sourceId;
  DELETE FROM product WHERE Id = sourceId;
END//

-- Products bought into stock or sold out of it within the range (buy and sell item dates), with
-- the quantities; the caller fills in the rest of ProductReportEntryModel.
CREATE PROCEDURE proc_get_product_report(IN FromDate DATE, IN ToDate DATE)
  SELECT m.Id, f_int(SUM(m.QuantityBuy)) AS QuantityBuy, f_int(SUM(m.QuantitySell)) AS QuantitySell
  FROM (SELECT bi.IdProduct AS Id, bi.Quantity AS QuantityBuy, 0 AS QuantitySell
        FROM buy_item bi LEFT JOIN buy b ON b.Id = bi.IdBuy LEFT JOIN buy_status bs ON bs.Id = b.IdStatus
        WHERE bi.Date BETWEEN FromDate AND ToDate AND (b.Id IS NULL OR bs.Stock = 2)
        UNION ALL
        SELECT si.IdProduct, 0, si.Quantity
        FROM sell_item si LEFT JOIN sell s ON s.Id = si.IdSell LEFT JOIN sell_status ss ON ss.Id = s.IdStatus
        WHERE si.Date BETWEEN FromDate AND ToDate AND (s.Id IS NULL OR ss.OutOfStock = 1)) m
  WHERE m.Id IS NOT NULL
  GROUP BY m.Id//
DELIMITER ;
