-- Stores and materials. Materials form a tree: level 1 and 2 are groups, level 3 the materials.
-- A material has up to three units; MaterialUnit2ToUnit1 and MaterialUnit3ToUnit1 say how many of
-- unit 1 one of them holds, and quantities are added up in unit 1. Min and max are in unit 1.
-- Store documents (Tb_Material_Invoice, ids from Seq_Move as they may carry a cheque) by code:
-- 101 purchase, 102 sale, 103 first-time goods, 104 adjustment, 106 purchase return, 107 sale
-- return; a line brings goods into its store (InvoiceInput) or takes them out (InvoiceOutput).
CREATE TABLE dbo.Tb_Store (Id serial PRIMARY KEY, StoreName text NOT NULL, BranchId int NOT NULL);
INSERT INTO Tb_Store (StoreName, BranchId) VALUES ('المخزن الرئيسي', 1);
CREATE TABLE dbo.Tb_Material (Id serial PRIMARY KEY, MaterialNo text NOT NULL, MaterialName text NOT NULL, MaterialParent int NOT NULL DEFAULT 0,
  MaterialLevel int NOT NULL, MaterialUnit1 text, MaterialUnit2 text, MaterialUnit3 text, MaterialUnit2ToUnit1 numeric, MaterialUnit3ToUnit1 numeric,
  MaterialBarcode1 text, MaterialBarcode2 text, MaterialBarcode3 text, MaterialMin numeric NOT NULL DEFAULT 0, MaterialMax numeric NOT NULL DEFAULT 0,
  MaterialCurrencyId int NOT NULL DEFAULT 1, DefaultUnitOnPurchase int NOT NULL DEFAULT 1, DefaultUnitOnSale int NOT NULL DEFAULT 1,
  DefaultUnitOnInventory int NOT NULL DEFAULT 1,
  MaterialUnit1PriceCost numeric NOT NULL DEFAULT 0, MaterialUnit2PriceCost numeric NOT NULL DEFAULT 0, MaterialUnit3PriceCost numeric NOT NULL DEFAULT 0,
  MaterialUnit1PricePurchase numeric NOT NULL DEFAULT 0, MaterialUnit2PricePurchase numeric NOT NULL DEFAULT 0, MaterialUnit3PricePurchase numeric NOT NULL DEFAULT 0,
  MaterialUnit1PriceSale numeric NOT NULL DEFAULT 0, MaterialUnit2PriceSale numeric NOT NULL DEFAULT 0, MaterialUnit3PriceSale numeric NOT NULL DEFAULT 0,
  MaterialUnit1PriceDistributor numeric NOT NULL DEFAULT 0, MaterialUnit2PriceDistributor numeric NOT NULL DEFAULT 0,
  MaterialUnit3PriceDistributor numeric NOT NULL DEFAULT 0, MaterialUnit1PriceWhole numeric NOT NULL DEFAULT 0,
  MaterialUnit2PriceWhole numeric NOT NULL DEFAULT 0, MaterialUnit3PriceWhole numeric NOT NULL DEFAULT 0,
  MaterialDiscountPercentOnPurchase numeric NOT NULL DEFAULT 0, MaterialDiscountPercentOnSale numeric NOT NULL DEFAULT 0);
CREATE TABLE dbo.Tb_Material_Invoice (Id int PRIMARY KEY, InvoiceNo int NOT NULL, InvoiceCode int NOT NULL, InvoiceDate timestamp NOT NULL,
  InvoiceMethod int NOT NULL DEFAULT 0, InvoiceIsLocked boolean NOT NULL DEFAULT false, InvoiceCurrencyId int NOT NULL REFERENCES Tb_Currencies,
  InvoiceAccountId int NOT NULL REFERENCES Tb_AccountsChart, InvoicePaymentValue numeric NOT NULL DEFAULT 0,
  InvoicePaymentAccountId int REFERENCES Tb_AccountsChart, InvoiceDiscountValue numeric NOT NULL DEFAULT 0, InvoiceDiscountAccountId int,
  InvoiceTaxValue numeric NOT NULL DEFAULT 0, InvoiceNote text NOT NULL DEFAULT '', DocumentNo text, InvoiceUserId int, InvoiceBranchId int NOT NULL);
CREATE INDEX ON dbo.Tb_Material_Invoice (InvoiceCode, InvoiceBranchId);
CREATE TABLE dbo.Tb_Material_Invoice_Det (InvoiceId int NOT NULL REFERENCES Tb_Material_Invoice ON DELETE CASCADE,
  InvoiceStoreId int NOT NULL REFERENCES Tb_Store, InvoiceMaterialId int NOT NULL REFERENCES Tb_Material, InvoiceMaterialUnit int NOT NULL DEFAULT 1,
  InvoiceInput numeric NOT NULL DEFAULT 0, InvoiceOutput numeric NOT NULL DEFAULT 0, InvoicePrice numeric NOT NULL DEFAULT 0,
  InvoiceTotal numeric NOT NULL DEFAULT 0, InvoiceDiscountPercent numeric NOT NULL DEFAULT 0, InvoiceNet numeric NOT NULL DEFAULT 0, InvoiceNote text);
CREATE INDEX ON dbo.Tb_Material_Invoice_Det (InvoiceId);
CREATE INDEX ON dbo.Tb_Material_Invoice_Det (InvoiceMaterialId);
-- Extra discounts and additions; ExchangeValue is the amount in the invoice currency.
CREATE TABLE dbo.Tb_Material_Invoice_Expenses (InvoiceId int NOT NULL REFERENCES Tb_Material_Invoice ON DELETE CASCADE,
  AccountId int NOT NULL REFERENCES Tb_AccountsChart, ContraAccountId int NOT NULL REFERENCES Tb_AccountsChart, CurrencyId int,
  DiscountValue numeric NOT NULL DEFAULT 0, AddedValue numeric NOT NULL DEFAULT 0, ExchangePrice numeric NOT NULL DEFAULT 1,
  ExchangeValue numeric NOT NULL DEFAULT 0, Note text);
CREATE INDEX ON dbo.Tb_Material_Invoice_Expenses (InvoiceId);
-- The adjustment (104) carries quantities only and posts no entry.
INSERT INTO Tb_Operations_Acc VALUES (101, 'فاتورة شراء', 'Purchase Invoice', 0), (102, 'فاتورة بيع', 'Sale Invoice', 0),
  (103, 'بضاعة أول المدة', 'First-time Goods', 0), (106, 'مرتجع مشتريات', 'Purchase Return', 0), (107, 'مرتجع مبيعات', 'Sale Return', 0);

-- How many of unit 1 one unit p_unit of the material holds.
CREATE OR REPLACE FUNCTION dbo.F_MaterialUnitFactor(p_material int, p_unit int) RETURNS numeric LANGUAGE sql STABLE AS $$
  SELECT COALESCE((SELECT NULLIF(CASE p_unit WHEN 2 THEN MaterialUnit2ToUnit1 WHEN 3 THEN MaterialUnit3ToUnit1 ELSE 1 END, 0)
    FROM Tb_Material WHERE Id = p_material), 1)
$$;
-- What one unit of currency p_from is worth in p_to, at the break-even rate.
CREATE OR REPLACE FUNCTION dbo.F_MaterialRate(p_from int, p_to int, p_branch int) RETURNS numeric LANGUAGE sql STABLE AS $$
  SELECT COALESCE((SELECT (CASE r.Method WHEN 1 THEN 1 / r.Price ELSE r.Price END)::numeric
    FROM F_Get_Exchange_Rate(p_from, p_to, 2, NULL, p_branch, 0, 0) r), 1)
$$;
-- Balance in unit p_unit in the store (0 all stores).
CREATE OR REPLACE FUNCTION dbo.F_GetBalanceMaterial(p_material int, p_unit int, p_store int) RETURNS float8 LANGUAGE sql STABLE AS $$
  SELECT (COALESCE(sum((d.InvoiceInput - d.InvoiceOutput) * F_MaterialUnitFactor(p_material, d.InvoiceMaterialUnit)), 0)
    / F_MaterialUnitFactor(p_material, p_unit))::float8
  FROM Tb_Material_Invoice_Det d WHERE d.InvoiceMaterialId = p_material AND (p_store = 0 OR d.InvoiceStoreId = p_store)
$$;
-- Price of unit p_unit in the last invoice of the branch up to the day p_date (NULL any): kind 0
-- purchases and first-time goods, 1 sales; of the account p_account only unless it is 0. 0 when none.
CREATE OR REPLACE FUNCTION dbo.F_GetLastPriceMaterial(p_material int, p_unit int, p_kind int, p_currency int, p_branch int, p_date date, p_account int)
RETURNS float8 LANGUAGE sql STABLE AS $$
  SELECT COALESCE((SELECT d.InvoicePrice / F_MaterialUnitFactor(p_material, d.InvoiceMaterialUnit) * F_MaterialRate(i.InvoiceCurrencyId, p_currency, p_branch)
    FROM Tb_Material_Invoice_Det d JOIN Tb_Material_Invoice i ON i.Id = d.InvoiceId
    WHERE d.InvoiceMaterialId = p_material AND i.InvoiceBranchId = p_branch AND d.InvoicePrice > 0
      AND i.InvoiceCode IN (CASE p_kind WHEN 1 THEN 102 ELSE 101 END, CASE p_kind WHEN 1 THEN 102 ELSE 103 END)
      AND (p_date IS NULL OR i.InvoiceDate < p_date + 1) AND (COALESCE(p_account, 0) = 0 OR i.InvoiceAccountId = p_account)
    ORDER BY i.InvoiceDate DESC, i.Id DESC LIMIT 1), 0)::float8 * F_MaterialUnitFactor(p_material, p_unit)::float8
$$;
-- Net price of unit p_unit averaged over the quantities of the same invoices up to the day p_date.
CREATE OR REPLACE FUNCTION dbo.F_GetAveragePriceMaterial(p_material int, p_unit int, p_kind int, p_currency int, p_branch int, p_date date)
RETURNS float8 LANGUAGE sql STABLE AS $$
  SELECT COALESCE(sum(d.InvoiceNet * F_MaterialRate(i.InvoiceCurrencyId, p_currency, p_branch))
    / NULLIF(sum((d.InvoiceInput + d.InvoiceOutput) * F_MaterialUnitFactor(p_material, d.InvoiceMaterialUnit)), 0), 0)::float8
    * F_MaterialUnitFactor(p_material, p_unit)::float8
  FROM Tb_Material_Invoice_Det d JOIN Tb_Material_Invoice i ON i.Id = d.InvoiceId
  WHERE d.InvoiceMaterialId = p_material AND i.InvoiceBranchId = p_branch
    AND i.InvoiceCode IN (CASE p_kind WHEN 1 THEN 102 ELSE 101 END, CASE p_kind WHEN 1 THEN 102 ELSE 103 END)
    AND (p_date IS NULL OR i.InvoiceDate < p_date + 1)
$$;

-- A node of the tree with the nodes under it; refused while a document line uses one of them.
CREATE OR REPLACE PROCEDURE dbo.p_Tb_Material_Del(id int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  WITH RECURSIVE t AS (SELECT m.Id FROM Tb_Material m WHERE m.Id = p_tb_material_del.id
    UNION ALL SELECT m.Id FROM Tb_Material m JOIN t ON m.MaterialParent = t.Id)
  DELETE FROM Tb_Material WHERE Id IN (SELECT t.Id FROM t);
  SELECT true
$$;

-- Writes the lines, expenses and cheque of document p_id and posts its entry, in the invoice
-- currency: the goods account (first account of the default role of the code: 9 purchases,
-- 10 sales, 17 inventory, 11 purchases return, 12 sales return) against the invoice account for
-- the net of the lines; each discount or addition between its account and its contra account;
-- the payment between the invoice account and the payment account. Purchases, first-time goods
-- and sales returns credit the invoice account, sales and purchases returns debit it. First-time
-- goods post no entry while the inventory role has no account (as a new file leaves it).
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Material_Invoice_Post(p_id int, p_details json, p_expenses json, p_check_no text, p_check_value numeric,
  p_check_date timestamp, p_maturity_date timestamp, p_bank_name text, p_bank_branch_name text, p_bank_address text, p_beneficiary_name text)
LANGUAGE plpgsql AS $$
DECLARE h Tb_Material_Invoice; s int; g int; e int; r numeric; net numeric;
BEGIN
  SELECT * INTO h FROM Tb_Material_Invoice WHERE Id = p_id;
  DELETE FROM Tb_Material_Invoice_Det WHERE InvoiceId = p_id;
  DELETE FROM Tb_Material_Invoice_Expenses WHERE InvoiceId = p_id;
  DELETE FROM Tb_Checks_Info WHERE Move_ID = p_id;
  INSERT INTO Tb_Material_Invoice_Det (InvoiceId, InvoiceStoreId, InvoiceMaterialId, InvoiceMaterialUnit, InvoiceInput, InvoiceOutput, InvoicePrice,
      InvoiceTotal, InvoiceDiscountPercent, InvoiceNet, InvoiceNote)
    SELECT p_id, x.invoicestoreid, x.invoicematerialid, COALESCE(x.invoicematerialunit, 1), COALESCE(x.invoiceinput, 0), COALESCE(x.invoiceoutput, 0),
      COALESCE(x.invoiceprice, 0), COALESCE(x.invoicetotal, 0), COALESCE(x.invoicediscountpercent, 0),
      round(COALESCE(x.invoicetotal, 0) * (1 - COALESCE(x.invoicediscountpercent, 0) / 100), 4), x.invoicenote
    FROM json_to_recordset(p_details) x(invoicestoreid int, invoicematerialid int, invoicematerialunit int, invoiceinput numeric, invoiceoutput numeric,
      invoiceprice numeric, invoicetotal numeric, invoicediscountpercent numeric, invoicenote text);
  INSERT INTO Tb_Material_Invoice_Expenses (InvoiceId, AccountId, ContraAccountId, CurrencyId, DiscountValue, AddedValue, ExchangePrice, ExchangeValue, Note)
    SELECT p_id, x.accountid, COALESCE(NULLIF(x.contraaccountid, 0), h.InvoiceAccountId), x.currencyid, COALESCE(x.discountvalue, 0),
      COALESCE(x.addedvalue, 0), COALESCE(x.exchangeprice, 1), COALESCE(x.exchangevalue, COALESCE(x.discountvalue, 0) + COALESCE(x.addedvalue, 0)), x.note
    FROM json_to_recordset(p_expenses) x(accountid int, contraaccountid int, currencyid int, discountvalue numeric, addedvalue numeric,
      exchangeprice numeric, exchangevalue numeric, note text);
  SELECT COALESCE(sum(InvoiceNet), 0) INTO net FROM Tb_Material_Invoice_Det WHERE InvoiceId = p_id;
  IF h.InvoiceMethod = 2 THEN
    INSERT INTO Tb_Checks_Info (Move_ID, Check_No, Check_Value, Check_Date, Maturity_Date, Bank_Name, Bank_Branch_Name, Bank_Address, Beneficiary_Name)
    VALUES (p_id, p_check_no, COALESCE(NULLIF(p_check_value, 0), net - h.InvoiceDiscountValue + h.InvoiceTaxValue), p_check_date, p_maturity_date,
      p_bank_name, p_bank_branch_name, p_bank_address, p_beneficiary_name);
  END IF;

  s := CASE WHEN h.InvoiceCode IN (102, 106) THEN -1 ELSE 1 END;
  IF h.InvoiceCode = 104 OR (net = 0 AND h.InvoicePaymentValue = 0
      AND NOT EXISTS (SELECT 1 FROM Tb_Material_Invoice_Expenses x WHERE x.InvoiceId = p_id AND x.ExchangeValue <> 0)) THEN
    DELETE FROM Tb_AccEntry WHERE KindEntry = h.InvoiceCode AND MoveID = p_id;
    RETURN;
  END IF;
  g := (SELECT a.ID FROM F_LoadAccountsDefault((CASE h.InvoiceCode WHEN 101 THEN 9 WHEN 102 THEN 10 WHEN 103 THEN 17 WHEN 106 THEN 11 ELSE 12 END)::text,
    0, h.InvoiceBranchId, h.InvoiceUserId) a LIMIT 1);
  IF g IS NULL AND h.InvoiceCode = 103 THEN
    DELETE FROM Tb_AccEntry WHERE KindEntry = h.InvoiceCode AND MoveID = p_id;
    RETURN;
  ELSIF g IS NULL THEN
    RAISE EXCEPTION 'no account for the default role of document code %', h.InvoiceCode;
  END IF;
  r := COALESCE((SELECT Price FROM F_Get_Exchange_Rate(h.InvoiceCurrencyId, F_Main_Currency(h.InvoiceBranchId), 2, NULL, h.InvoiceBranchId, 0,
    h.InvoiceUserId)), 1);
  e := F_AccEntry_New(h.InvoiceCode, p_id, h.InvoiceDate, h.InvoiceBranchId, h.InvoiceUserId, h.InvoiceNote);
  INSERT INTO Tb_AccEntry_Det (Entry_ID, Account_ID, Currency_ID, Debit, Credit, ExchangePrice, Notes)
    SELECT e, l.acc, h.InvoiceCurrencyId, greatest(l.v, 0), greatest(-l.v, 0), r, COALESCE(l.note, h.InvoiceNote)
    FROM (SELECT g AS acc, s * net AS v, NULL AS note UNION ALL SELECT h.InvoiceAccountId, -s * net, NULL
      UNION ALL SELECT CASE WHEN x.DiscountValue > 0 THEN x.ContraAccountId ELSE x.AccountId END, s * x.ExchangeValue, x.Note
        FROM Tb_Material_Invoice_Expenses x WHERE x.InvoiceId = p_id
      UNION ALL SELECT CASE WHEN x.DiscountValue > 0 THEN x.AccountId ELSE x.ContraAccountId END, -s * x.ExchangeValue, x.Note
        FROM Tb_Material_Invoice_Expenses x WHERE x.InvoiceId = p_id
      UNION ALL SELECT h.InvoiceAccountId, s * h.InvoicePaymentValue, NULL UNION ALL SELECT h.InvoicePaymentAccountId, -s * h.InvoicePaymentValue, NULL) l
    WHERE l.v <> 0 AND l.acc IS NOT NULL;
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Material_Invoice_Ins(INOUT invoiceid int DEFAULT NULL, invoicecode int DEFAULT NULL, invoicedate timestamp DEFAULT NULL,
  invoicemethod int DEFAULT NULL, invoiceaccountid int DEFAULT NULL, invoicecurrencyid int DEFAULT NULL, check_no text DEFAULT NULL,
  check_value numeric DEFAULT NULL, check_date timestamp DEFAULT NULL, maturity_date timestamp DEFAULT NULL, bank_name text DEFAULT NULL,
  bank_branch_name text DEFAULT NULL, bank_address text DEFAULT NULL, beneficiary_name text DEFAULT NULL, invoicediscountvalue numeric DEFAULT NULL,
  invoicetaxvalue numeric DEFAULT NULL, invoicepaymentvalue numeric DEFAULT NULL, invoicepaymentaccountid int DEFAULT NULL,
  invoicenote text DEFAULT NULL, documentno text DEFAULT NULL, invoiceuserid int DEFAULT NULL, invoicebranchid int DEFAULT NULL,
  invoicedetails json DEFAULT NULL, invoiceexpenses json DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  INSERT INTO Tb_Material_Invoice (Id, InvoiceNo, InvoiceCode, InvoiceDate, InvoiceMethod, InvoiceCurrencyId, InvoiceAccountId, InvoicePaymentValue,
      InvoicePaymentAccountId, InvoiceDiscountValue, InvoiceTaxValue, InvoiceNote, DocumentNo, InvoiceUserId, InvoiceBranchId)
    VALUES (nextval('Seq_Move'), COALESCE((SELECT max(i.InvoiceNo) FROM Tb_Material_Invoice i
        WHERE i.InvoiceCode = invoicecode AND i.InvoiceBranchId = invoicebranchid), 0) + 1, invoicecode, invoicedate, COALESCE(invoicemethod, 0),
      invoicecurrencyid, invoiceaccountid, COALESCE(invoicepaymentvalue, 0), NULLIF(invoicepaymentaccountid, 0), COALESCE(invoicediscountvalue, 0),
      COALESCE(invoicetaxvalue, 0), COALESCE(invoicenote, ''), documentno, invoiceuserid, invoicebranchid)
    RETURNING Tb_Material_Invoice.Id INTO invoiceid;
  CALL P_Tb_Material_Invoice_Post(invoiceid, invoicedetails, invoiceexpenses, check_no, check_value, check_date, maturity_date, bank_name,
    bank_branch_name, bank_address, beneficiary_name);
  returnsuccess := true;
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Material_Invoice_Upd(invoiceid int DEFAULT NULL, invoicedate timestamp DEFAULT NULL, invoicemethod int DEFAULT NULL,
  invoiceaccountid int DEFAULT NULL, invoicecurrencyid int DEFAULT NULL, check_no text DEFAULT NULL, check_value numeric DEFAULT NULL,
  check_date timestamp DEFAULT NULL, maturity_date timestamp DEFAULT NULL, bank_name text DEFAULT NULL, bank_branch_name text DEFAULT NULL,
  bank_address text DEFAULT NULL, beneficiary_name text DEFAULT NULL, invoicediscountvalue numeric DEFAULT NULL, invoicetaxvalue numeric DEFAULT NULL,
  invoicepaymentvalue numeric DEFAULT NULL, invoicepaymentaccountid int DEFAULT NULL, invoicenote text DEFAULT NULL, documentno text DEFAULT NULL,
  invoiceuserid int DEFAULT NULL, invoicebranchid int DEFAULT NULL, invoicedetails json DEFAULT NULL, invoiceexpenses json DEFAULT NULL,
  INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  UPDATE Tb_Material_Invoice i SET InvoiceDate = invoicedate, InvoiceMethod = COALESCE(invoicemethod, 0), InvoiceCurrencyId = invoicecurrencyid,
      InvoiceAccountId = invoiceaccountid, InvoicePaymentValue = COALESCE(invoicepaymentvalue, 0), InvoicePaymentAccountId = NULLIF(invoicepaymentaccountid, 0),
      InvoiceDiscountValue = COALESCE(invoicediscountvalue, 0), InvoiceTaxValue = COALESCE(invoicetaxvalue, 0), InvoiceNote = COALESCE(invoicenote, ''),
      DocumentNo = documentno, InvoiceUserId = invoiceuserid
    WHERE i.Id = invoiceid;
  IF NOT FOUND THEN
    RAISE EXCEPTION 'no document %', invoiceid;
  END IF;
  CALL P_Tb_Material_Invoice_Post(invoiceid, invoicedetails, invoiceexpenses, check_no, check_value, check_date, maturity_date, bank_name,
    bank_branch_name, bank_address, beneficiary_name);
  returnsuccess := true;
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Material_Invoice_Del(id int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  DELETE FROM Tb_AccEntry e USING Tb_Material_Invoice i WHERE i.Id = p_tb_material_invoice_del.id AND e.KindEntry = i.InvoiceCode AND e.MoveID = i.Id;
  DELETE FROM Tb_Checks_Info WHERE Move_ID = p_tb_material_invoice_del.id;
  DELETE FROM Tb_Material_Invoice WHERE Id = p_tb_material_invoice_del.id;
  SELECT true
$$;

-- Materials whose balance in unit 1 in the store (0 all) is below their minimum (@Less) or above
-- their maximum when one is set (@Greater), with the balance in each of their units.
CREATE OR REPLACE PROCEDURE dbo.P_Generate_ExceededBalance(storeid int DEFAULT NULL, less boolean DEFAULT NULL, greater boolean DEFAULT NULL,
  INOUT r1 refcursor DEFAULT NULL) LANGUAGE plpgsql AS $$
BEGIN
  OPEN r1 FOR
    SELECT m.Id AS MaterialId, m.MaterialNo, m.MaterialName, m.MaterialUnit1, b.v AS BalanceUnit1,
      m.MaterialUnit2, CASE WHEN COALESCE(m.MaterialUnit2, '') <> '' THEN round(b.v / F_MaterialUnitFactor(m.Id, 2), 4) END AS BalanceUnit2,
      m.MaterialUnit3, CASE WHEN COALESCE(m.MaterialUnit3, '') <> '' THEN round(b.v / F_MaterialUnitFactor(m.Id, 3), 4) END AS BalanceUnit3,
      m.MaterialMin, m.MaterialMax
    FROM Tb_Material m CROSS JOIN LATERAL (SELECT F_GetBalanceMaterial(m.Id, 1, COALESCE(storeid, 0))::numeric AS v) b
    WHERE m.MaterialLevel = 3 AND (less AND b.v < m.MaterialMin OR greater AND m.MaterialMax > 0 AND b.v > m.MaterialMax)
    ORDER BY m.MaterialNo;
END$$;
-- The stock of the branch's stores (or one store) on @DateTo, in unit 1, valued in @CurrencyId at
-- the purchase and first-time goods prices: 0 their average, 1 the last one up to @DateTo, 2 the
-- first one from @DateFrom; a material without such a line at its cost price. Materials of a
-- group (@ParentId, a group of either level) and whose number or name holds @Material; with a
-- zero balance too when @ViewAll.
CREATE OR REPLACE PROCEDURE dbo.P_Generate_Stocktaking(datefrom timestamp DEFAULT NULL, dateto timestamp DEFAULT NULL, storeid int DEFAULT NULL,
  currencyid int DEFAULT NULL, parentid int DEFAULT NULL, pricetype int DEFAULT NULL, material text DEFAULT NULL, viewall boolean DEFAULT NULL,
  processingprofits boolean DEFAULT NULL, branchid int DEFAULT NULL, INOUT r1 refcursor DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  OPEN r1 FOR
    WITH l AS (SELECT d.InvoiceMaterialId AS mat, i.InvoiceDate AS dt, i.Id, i.InvoiceCode AS code,
        (d.InvoiceInput - d.InvoiceOutput) * F_MaterialUnitFactor(d.InvoiceMaterialId, d.InvoiceMaterialUnit) AS q,
        (d.InvoiceInput + d.InvoiceOutput) * F_MaterialUnitFactor(d.InvoiceMaterialId, d.InvoiceMaterialUnit) AS aq,
        d.InvoiceNet * F_MaterialRate(i.InvoiceCurrencyId, currencyid, branchid) AS net
      FROM Tb_Material_Invoice_Det d JOIN Tb_Material_Invoice i ON i.Id = d.InvoiceId JOIN Tb_Store s ON s.Id = d.InvoiceStoreId
      WHERE s.BranchId = branchid AND (COALESCE(storeid, 0) = 0 OR s.Id = storeid) AND i.InvoiceDate <= dateto),
    b AS (SELECT m.Id, m.MaterialNo, m.MaterialName, m.MaterialUnit1, COALESCE((SELECT sum(l.q) FROM l WHERE l.mat = m.Id), 0) AS BalanceUnit,
        m.MaterialUnit1PriceCost * F_MaterialRate(m.MaterialCurrencyId, currencyid, branchid) AS cost
      FROM Tb_Material m LEFT JOIN Tb_Material p ON p.Id = m.MaterialParent
      WHERE m.MaterialLevel = 3 AND (COALESCE(parentid, 0) = 0 OR parentid IN (m.MaterialParent, p.MaterialParent))
        AND (m.MaterialNo || ' ' || m.MaterialName) ILIKE '%' || COALESCE(material, '') || '%'),
    p AS (SELECT b.*, COALESCE(CASE pricetype
          WHEN 1 THEN (SELECT l.net / l.aq FROM l WHERE l.mat = b.Id AND l.code IN (101, 103) AND l.aq > 0 ORDER BY l.dt DESC, l.Id DESC LIMIT 1)
          WHEN 2 THEN (SELECT l.net / l.aq FROM l WHERE l.mat = b.Id AND l.code IN (101, 103) AND l.aq > 0 AND l.dt >= COALESCE(datefrom, '-infinity')
            ORDER BY l.dt, l.Id LIMIT 1)
          ELSE (SELECT sum(l.net) / NULLIF(sum(l.aq), 0) FROM l WHERE l.mat = b.Id AND l.code IN (101, 103) AND l.dt >= COALESCE(datefrom, '-infinity')) END, b.cost) AS Price
      FROM b WHERE viewall OR b.BalanceUnit <> 0)
    SELECT p.Id AS MaterialId, p.MaterialNo, p.MaterialName, p.MaterialUnit1, p.BalanceUnit, round(p.Price, 4) AS Price,
      round(p.BalanceUnit * p.Price, 4) AS Total
    FROM p ORDER BY p.MaterialNo;
END$$;
