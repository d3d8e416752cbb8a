-- Gold. Tb_Gold is the item tree: level 1 and 2 are groups, level 3 the items, each with its price
-- currency and default weight. A gold invoice (document code 221, ids from Seq_Move as it may carry
-- a cheque) buys from its account (lines with InputCount, in the galleries of Tb_Gallery) and sells
-- to it (OutputCount); discounts and additions are given in value and in weight at the line price.
CREATE TABLE dbo.Tb_Gold (Id serial PRIMARY KEY, No text NOT NULL, Name text NOT NULL, Parent int NOT NULL DEFAULT 0, Level int NOT NULL,
  CurrencyId int NOT NULL DEFAULT 1 REFERENCES Tb_Currencies, DefaultWeight numeric NOT NULL DEFAULT 0, Karat numeric, Share numeric);
CREATE TABLE dbo.Tb_Gold_Invoice (Id int PRIMARY KEY, No int NOT NULL, Code int NOT NULL, Date timestamp NOT NULL, Method int NOT NULL DEFAULT 0,
  IsLocked boolean NOT NULL DEFAULT false, CurrencyId int NOT NULL REFERENCES Tb_Currencies, AccountId int NOT NULL REFERENCES Tb_AccountsChart,
  PurchaseTotal numeric NOT NULL DEFAULT 0, PurchaseDiscountValue numeric NOT NULL DEFAULT 0, PurchaseDiscountAccountId int REFERENCES Tb_AccountsChart,
  PurchaseAddedValue numeric NOT NULL DEFAULT 0, PurchaseAddedAccountId int REFERENCES Tb_AccountsChart, PurchaseNet numeric NOT NULL DEFAULT 0,
  SaleTotal numeric NOT NULL DEFAULT 0, SaleDiscountValue numeric NOT NULL DEFAULT 0, SaleDiscountAccountId int REFERENCES Tb_AccountsChart,
  SaleAddedValue numeric NOT NULL DEFAULT 0, SaleAddedAccountId int REFERENCES Tb_AccountsChart, SaleNet numeric NOT NULL DEFAULT 0,
  Net numeric NOT NULL DEFAULT 0, PaymentValue numeric NOT NULL DEFAULT 0, PaymentAccountId int REFERENCES Tb_AccountsChart,
  Note text NOT NULL DEFAULT '', UserId int, BranchId int NOT NULL);
CREATE INDEX ON dbo.Tb_Gold_Invoice (Code, BranchId);
CREATE TABLE dbo.Tb_Gold_Invoice_Det (InvoiceId int NOT NULL REFERENCES Tb_Gold_Invoice ON DELETE CASCADE, GalleryId int NOT NULL REFERENCES Tb_Gallery,
  MaterialId int NOT NULL REFERENCES Tb_Gold, InputCount numeric NOT NULL DEFAULT 0, OutputCount numeric NOT NULL DEFAULT 0,
  InputWeight numeric NOT NULL DEFAULT 0, OutputWeight numeric NOT NULL DEFAULT 0, Price numeric NOT NULL DEFAULT 0, Total numeric NOT NULL DEFAULT 0,
  DiscountValue numeric NOT NULL DEFAULT 0, DiscountWeight numeric NOT NULL DEFAULT 0, AddedValue numeric NOT NULL DEFAULT 0,
  AddedWeight numeric NOT NULL DEFAULT 0, Net numeric NOT NULL DEFAULT 0, Note text);
CREATE INDEX ON dbo.Tb_Gold_Invoice_Det (InvoiceId);
INSERT INTO Tb_Operations_Acc VALUES (221, 'فاتورة ذهب', 'Gold Invoice', 0);

-- The printed invoice: a row per line with the invoice's header.
CREATE OR REPLACE VIEW dbo.Viw_Gold_Invoice AS
  SELECT i.Id, i.No, i.Date, i.Method, c.currency_name, a.Acc_No, a.Acc_Serial_No, a.Acc_Name, i.PurchaseTotal, i.PurchaseDiscountValue,
    i.PurchaseAddedValue, i.PurchaseNet, i.SaleTotal, i.SaleDiscountValue, i.SaleAddedValue, i.SaleNet, i.Net, i.PaymentValue, i.Note,
    g.GalleryName, m.No AS MaterialNo, m.Name AS MaterialName, d.InputCount, d.OutputCount, d.InputWeight, d.OutputWeight, d.Price, d.Total,
    d.DiscountValue, d.DiscountWeight, d.AddedValue, d.AddedWeight, d.Net AS LineNet
  FROM Tb_Gold_Invoice i JOIN Tb_Gold_Invoice_Det d ON d.InvoiceId = i.Id JOIN Tb_Gold m ON m.Id = d.MaterialId JOIN Tb_Gallery g ON g.Id = d.GalleryId
    JOIN Tb_Currencies c ON c.ID = i.CurrencyId JOIN Tb_AccountsChart a ON a.ID = i.AccountId;

-- A node of the tree with the nodes under it; refused while an invoice line uses one of them.
CREATE OR REPLACE PROCEDURE dbo.p_Tb_Gold_Del(id int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  WITH RECURSIVE t AS (SELECT g.Id FROM Tb_Gold g WHERE g.Id = p_tb_gold_del.id UNION ALL SELECT g.Id FROM Tb_Gold g JOIN t ON g.Parent = t.Id)
  DELETE FROM Tb_Gold WHERE Id IN (SELECT t.Id FROM t);
  SELECT true
$$;

-- Writes the lines and cheque of invoice p_id and posts its entry in the invoice currency: the
-- purchases account (first account of the default role 9) is debited with the purchase total and
-- the sales account (role 10) credited with the sale total; each discount and addition goes to its
-- account (without one it stays on the purchases or sales account); the invoice account is
-- credited with the purchase net and debited with the sale net; the payment goes between the
-- invoice account and the payment account, to the invoice account when the invoice net (purchases
-- less sales) is not below zero.
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Gold_Invoice_Post(p_id int, p_details json, p_check_no text, p_check_value numeric, p_check_date timestamp,
  p_maturity_date timestamp, p_bank_name text, p_bank_branch_name text, p_bank_address text, p_beneficiary_name text) LANGUAGE plpgsql AS $$
DECLARE h Tb_Gold_Invoice; gp int; gs int; e int; r numeric; pn numeric; sn numeric; ps int;
BEGIN
  SELECT * INTO h FROM Tb_Gold_Invoice WHERE Id = p_id;
  DELETE FROM Tb_Gold_Invoice_Det WHERE InvoiceId = p_id;
  DELETE FROM Tb_Checks_Info WHERE Move_ID = p_id;
  INSERT INTO Tb_Gold_Invoice_Det (InvoiceId, GalleryId, MaterialId, InputCount, OutputCount, InputWeight, OutputWeight, Price, Total, DiscountValue,
      DiscountWeight, AddedValue, AddedWeight, Net, Note)
    SELECT p_id, x.galleryid, x.materialid, COALESCE(x.inputcount, 0), COALESCE(x.outputcount, 0), COALESCE(x.inputweight, 0),
      COALESCE(x.outputweight, 0), COALESCE(x.price, 0), COALESCE(x.total, 0), COALESCE(x.discountvalue, 0), COALESCE(x.discountweight, 0),
      COALESCE(x.addedvalue, 0), COALESCE(x.addedweight, 0), COALESCE(x.net, 0), x.note
    FROM json_to_recordset(p_details) x(galleryid int, materialid int, inputcount numeric, outputcount numeric, inputweight numeric,
      outputweight numeric, price numeric, total numeric, discountvalue numeric, discountweight numeric, addedvalue numeric, addedweight numeric,
      net numeric, note text);
  pn := h.PurchaseTotal - h.PurchaseDiscountValue + h.PurchaseAddedValue;
  sn := h.SaleTotal - h.SaleDiscountValue + h.SaleAddedValue;
  IF h.Method = 2 THEN
    INSERT INTO Tb_Checks_Info (Move_ID, Check_No, Check_Value, Check_Date, Maturity_Date, Bank_Name, Bank_Branch_Name, Bank_Address, Beneficiary_Name)
    VALUES (p_id, p_check_no, COALESCE(NULLIF(p_check_value, 0), abs(pn - sn)), p_check_date, p_maturity_date, p_bank_name, p_bank_branch_name,
      p_bank_address, p_beneficiary_name);
  END IF;
  gp := (SELECT a.ID FROM F_LoadAccountsDefault('9', 0, h.BranchId, h.UserId) a LIMIT 1);
  gs := (SELECT a.ID FROM F_LoadAccountsDefault('10', 0, h.BranchId, h.UserId) a LIMIT 1);
  IF gp IS NULL AND h.PurchaseTotal <> 0 OR gs IS NULL AND h.SaleTotal <> 0 THEN
    RAISE EXCEPTION 'no account for the default role 9 or 10';
  END IF;
  r := COALESCE((SELECT Price FROM F_Get_Exchange_Rate(h.CurrencyId, F_Main_Currency(h.BranchId), 2, NULL, h.BranchId, 0, h.UserId)), 1);
  ps := CASE WHEN pn - sn < 0 THEN -1 ELSE 1 END;
  e := F_AccEntry_New(221, p_id, h.Date, h.BranchId, h.UserId, h.Note);
  INSERT INTO Tb_AccEntry_Det (Entry_ID, Account_ID, Currency_ID, Debit, Credit, ExchangePrice, Notes)
    SELECT e, l.acc, h.CurrencyId, greatest(sum(l.v), 0), greatest(-sum(l.v), 0), r, h.Note
    FROM (SELECT COALESCE(h.PurchaseDiscountAccountId, gp) AS acc, -h.PurchaseDiscountValue AS v UNION ALL SELECT COALESCE(h.PurchaseAddedAccountId, gp), h.PurchaseAddedValue
      UNION ALL SELECT gp, h.PurchaseTotal UNION ALL SELECT h.AccountId, -pn UNION ALL SELECT h.AccountId, sn
      UNION ALL SELECT COALESCE(h.SaleDiscountAccountId, gs), h.SaleDiscountValue UNION ALL SELECT COALESCE(h.SaleAddedAccountId, gs), -h.SaleAddedValue
      UNION ALL SELECT gs, -h.SaleTotal
      UNION ALL SELECT h.AccountId, ps * h.PaymentValue WHERE h.PaymentAccountId IS NOT NULL
      UNION ALL SELECT h.PaymentAccountId, -ps * h.PaymentValue WHERE h.PaymentAccountId IS NOT NULL) l
    WHERE l.acc IS NOT NULL GROUP BY l.acc HAVING sum(l.v) <> 0;
  IF NOT FOUND THEN
    DELETE FROM Tb_AccEntry WHERE ID = e;
  END IF;
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Gold_Invoice_Ins(INOUT id int DEFAULT NULL, code int DEFAULT NULL, date timestamp DEFAULT NULL,
  method int DEFAULT NULL, accountid int DEFAULT NULL, currencyid int DEFAULT NULL, check_no text DEFAULT NULL, check_value numeric DEFAULT NULL,
  check_date timestamp DEFAULT NULL, maturity_date timestamp DEFAULT NULL, bank_name text DEFAULT NULL, bank_branch_name text DEFAULT NULL,
  bank_address text DEFAULT NULL, beneficiary_name text DEFAULT NULL, purchasetotal numeric DEFAULT NULL, purchasediscountvalue numeric DEFAULT NULL,
  purchasediscountaccountid int DEFAULT NULL, purchaseaddedvalue numeric DEFAULT NULL, purchaseaddedaccountid int DEFAULT NULL,
  purchasenet numeric DEFAULT NULL, saletotal numeric DEFAULT NULL, salediscountvalue numeric DEFAULT NULL, salediscountaccountid int DEFAULT NULL,
  saleaddedvalue numeric DEFAULT NULL, saleaddedaccountid int DEFAULT NULL, salenet numeric DEFAULT NULL, net numeric DEFAULT NULL,
  paymentvalue numeric DEFAULT NULL, paymentaccountid int DEFAULT NULL, note text DEFAULT NULL, userid int DEFAULT NULL, branchid int DEFAULT NULL,
  details json DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  INSERT INTO Tb_Gold_Invoice (Id, No, Code, Date, Method, CurrencyId, AccountId, PurchaseTotal, PurchaseDiscountValue, PurchaseDiscountAccountId,
      PurchaseAddedValue, PurchaseAddedAccountId, PurchaseNet, SaleTotal, SaleDiscountValue, SaleDiscountAccountId, SaleAddedValue, SaleAddedAccountId,
      SaleNet, Net, PaymentValue, PaymentAccountId, Note, UserId, BranchId)
    VALUES (nextval('Seq_Move'), COALESCE((SELECT max(i.No) FROM Tb_Gold_Invoice i WHERE i.Code = code AND i.BranchId = branchid), 0) + 1, code, date,
      COALESCE(method, 0), currencyid, accountid, COALESCE(purchasetotal, 0), COALESCE(purchasediscountvalue, 0), NULLIF(purchasediscountaccountid, 0),
      COALESCE(purchaseaddedvalue, 0), NULLIF(purchaseaddedaccountid, 0), COALESCE(purchasenet, 0), COALESCE(saletotal, 0),
      COALESCE(salediscountvalue, 0), NULLIF(salediscountaccountid, 0), COALESCE(saleaddedvalue, 0), NULLIF(saleaddedaccountid, 0),
      COALESCE(salenet, 0), COALESCE(net, 0), COALESCE(paymentvalue, 0), NULLIF(paymentaccountid, 0), COALESCE(note, ''), userid, branchid)
    RETURNING Tb_Gold_Invoice.Id INTO id;
  CALL P_Tb_Gold_Invoice_Post(id, details, check_no, check_value, check_date, maturity_date, bank_name, bank_branch_name, bank_address,
    beneficiary_name);
  returnsuccess := true;
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Gold_Invoice_Upd(id int DEFAULT NULL, date timestamp DEFAULT NULL, method int DEFAULT NULL,
  accountid int DEFAULT NULL, currencyid int DEFAULT NULL, check_no text DEFAULT NULL, check_value numeric DEFAULT NULL,
  check_date timestamp DEFAULT NULL, maturity_date timestamp DEFAULT NULL, bank_name text DEFAULT NULL, bank_branch_name text DEFAULT NULL,
  bank_address text DEFAULT NULL, beneficiary_name text DEFAULT NULL, purchasetotal numeric DEFAULT NULL, purchasediscountvalue numeric DEFAULT NULL,
  purchasediscountaccountid int DEFAULT NULL, purchaseaddedvalue numeric DEFAULT NULL, purchaseaddedaccountid int DEFAULT NULL,
  purchasenet numeric DEFAULT NULL, saletotal numeric DEFAULT NULL, salediscountvalue numeric DEFAULT NULL, salediscountaccountid int DEFAULT NULL,
  saleaddedvalue numeric DEFAULT NULL, saleaddedaccountid int DEFAULT NULL, salenet numeric DEFAULT NULL, net numeric DEFAULT NULL,
  paymentvalue numeric DEFAULT NULL, paymentaccountid int DEFAULT NULL, note text DEFAULT NULL, userid int DEFAULT NULL, branchid int DEFAULT NULL,
  details json DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  UPDATE Tb_Gold_Invoice i SET Date = date, Method = COALESCE(method, 0), CurrencyId = currencyid, AccountId = accountid,
      PurchaseTotal = COALESCE(purchasetotal, 0), PurchaseDiscountValue = COALESCE(purchasediscountvalue, 0),
      PurchaseDiscountAccountId = NULLIF(purchasediscountaccountid, 0), PurchaseAddedValue = COALESCE(purchaseaddedvalue, 0),
      PurchaseAddedAccountId = NULLIF(purchaseaddedaccountid, 0), PurchaseNet = COALESCE(purchasenet, 0), SaleTotal = COALESCE(saletotal, 0),
      SaleDiscountValue = COALESCE(salediscountvalue, 0), SaleDiscountAccountId = NULLIF(salediscountaccountid, 0),
      SaleAddedValue = COALESCE(saleaddedvalue, 0), SaleAddedAccountId = NULLIF(saleaddedaccountid, 0), SaleNet = COALESCE(salenet, 0),
      Net = COALESCE(net, 0), PaymentValue = COALESCE(paymentvalue, 0), PaymentAccountId = NULLIF(paymentaccountid, 0), Note = COALESCE(note, ''),
      UserId = userid
    WHERE i.Id = id;
  IF NOT FOUND THEN
    RAISE EXCEPTION 'no gold invoice %', id;
  END IF;
  CALL P_Tb_Gold_Invoice_Post(id, details, check_no, check_value, check_date, maturity_date, bank_name, bank_branch_name, bank_address,
    beneficiary_name);
  returnsuccess := true;
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Gold_Invoice_Del(id int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  DELETE FROM Tb_AccEntry WHERE KindEntry = 221 AND MoveID = p_tb_gold_invoice_del.id;
  DELETE FROM Tb_Checks_Info WHERE Move_ID = p_tb_gold_invoice_del.id;
  DELETE FROM Tb_Gold_Invoice WHERE Id = p_tb_gold_invoice_del.id;
  SELECT true
$$;
CREATE OR REPLACE VIEW dbo.Viw_Documents_Gold AS
  SELECT 221 AS KindEntry, Id AS ID, Date AS DateEntry, No AS No_move, BranchId AS Branch_ID, true AS Confirm_Status, Note AS Notes, NULL::text AS R_UID
  FROM Tb_Gold_Invoice;
