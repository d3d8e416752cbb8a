-- Cars. Tb_Car is the catalogue: level 1 groups, level 2 cars. A card (Tb_Car_Card) is one car of a
-- catalogue car, with its property values in Tb_Car_Data (whose CarId is the card). A card comes
-- into a gallery with a purchase line (InvoiceInput) of Tb_Car_Invoice_Det and leaves with a sale
-- line (InvoiceOutput), priced in the line's currency; InvoiceExchangePrice is the price of that
-- currency against the main currency on the day of the line.
-- Car expense vouchers (document code 203, ids from Seq_Move as they may carry a cheque) add costs
-- to cards: each line debits the purchase expenses account (first account of the default role 28)
-- with its cost center, the paying account is credited with the total.
CREATE TABLE dbo.Tb_Gallery (Id serial PRIMARY KEY, GalleryName text NOT NULL, BranchId int NOT NULL);
CREATE TABLE dbo.Tb_Car (Id serial PRIMARY KEY, CarNo text NOT NULL, CarName text NOT NULL, CarParent int NOT NULL DEFAULT 0, CarLevel int NOT NULL);
CREATE TABLE dbo.Tb_Car_Card (Id serial PRIMARY KEY, CarId int NOT NULL REFERENCES Tb_Car);
-- PropertyType 0 to 2 are shown in the lists (text, number, date); PropertyOrder 1 to 3 gives the column.
CREATE TABLE dbo.Tb_Car_Property (Id serial PRIMARY KEY, PropertyName text NOT NULL, PropertyType int NOT NULL DEFAULT 0, PropertyOrder int);
CREATE TABLE dbo.Tb_Car_Data (CarId int NOT NULL REFERENCES Tb_Car_Card ON DELETE CASCADE, PropertyId int NOT NULL REFERENCES Tb_Car_Property,
  Value text);
CREATE TABLE dbo.Tb_Car_Invoice_Det (InvoiceCarId int NOT NULL REFERENCES Tb_Car_Card, InvoiceGalleryId int NOT NULL REFERENCES Tb_Gallery,
  InvoiceDate timestamp NOT NULL, InvoiceInput int NOT NULL DEFAULT 0, InvoiceOutput int NOT NULL DEFAULT 0, InvoicePrice numeric NOT NULL DEFAULT 0,
  InvoiceCurrencyId int NOT NULL REFERENCES Tb_Currencies, InvoiceExchangePrice numeric);
CREATE INDEX ON dbo.Tb_Car_Invoice_Det (InvoiceCarId);
CREATE TABLE dbo.Tb_Car_Expense_Type (Id serial PRIMARY KEY, ExpenseName text NOT NULL, BranchId int NOT NULL);
CREATE TABLE dbo.Tb_Car_Expense (Id int PRIMARY KEY, ExpenseNo int NOT NULL, ExpenseDate timestamp NOT NULL, ExpenseMethod int NOT NULL DEFAULT 0,
  ExpenseIsLocked boolean NOT NULL DEFAULT false, ExpenseCurrencyId int NOT NULL REFERENCES Tb_Currencies,
  ExpensePayAccountId int NOT NULL REFERENCES Tb_AccountsChart, ExpenseUserId int, ExpenseBranchId int NOT NULL);
CREATE TABLE dbo.Tb_Car_Expense_Det (ExpenseId int NOT NULL REFERENCES Tb_Car_Expense ON DELETE CASCADE, ExpenseIndex int,
  ExpenseTypeId int NOT NULL REFERENCES Tb_Car_Expense_Type, ExpenseCarId int NOT NULL REFERENCES Tb_Car_Card, ExpenseAmount numeric NOT NULL,
  ExpenseNote text, ExpenseCostCenter int REFERENCES Tb_CostCenters);
CREATE INDEX ON dbo.Tb_Car_Expense_Det (ExpenseId);
CREATE INDEX ON dbo.Tb_Car_Expense_Det (ExpenseCarId);
INSERT INTO Tb_Operations_Acc VALUES (203, 'مصاريف سيارات', 'Car Expenses', 0);

-- An amount of currency p_currency in currency p_to at the current break-even price or, when
-- p_current is 0 and p_price (the price of p_currency against the main currency on the day of the
-- document) is known, at that price into the main currency and from there at the current price.
CREATE OR REPLACE FUNCTION dbo.F_CarValue(p_amount numeric, p_currency int, p_price numeric, p_to int, p_branch int, p_current int) RETURNS numeric
LANGUAGE sql STABLE AS $$
  SELECT CASE WHEN p_currency = p_to THEN p_amount
    ELSE CASE WHEN h.hist THEN CASE c.Currency_Method WHEN 1 THEN p_amount / p_price ELSE p_amount * p_price END ELSE p_amount END
      * COALESCE((SELECT CASE r.Method WHEN 1 THEN 1 / r.Price ELSE r.Price END
        FROM F_Get_Exchange_Rate(CASE WHEN h.hist THEN h.m ELSE p_currency END, p_to, 2, NULL, p_branch, 0, 0) r), 1)::numeric END
  FROM Tb_Currencies c CROSS JOIN LATERAL (SELECT F_Main_Currency(p_branch) AS m) x
    CROSS JOIN LATERAL (SELECT COALESCE(p_current, 0) = 0 AND p_price > 0 AND p_currency <> x.m AS hist, x.m) h
  WHERE c.ID = p_currency
$$;
-- The price of the card's last purchase (p_kind 0) or sale (1) line, in p_currency; 0 when none.
CREATE OR REPLACE FUNCTION dbo.F_GetCarPrice(p_card int, p_kind int, p_currency int, p_branch int, p_current int) RETURNS numeric
LANGUAGE sql STABLE AS $$
  SELECT COALESCE((SELECT F_CarValue(d.InvoicePrice, d.InvoiceCurrencyId, d.InvoiceExchangePrice, p_currency, p_branch, p_current)
    FROM Tb_Car_Invoice_Det d WHERE d.InvoiceCarId = p_card AND CASE WHEN p_kind = 1 THEN d.InvoiceOutput > 0 ELSE d.InvoiceInput > 0 END
    ORDER BY d.InvoiceDate DESC LIMIT 1), 0)
$$;
-- The expenses of the card (up to p_to when given) in p_currency, each at the price of its entry.
CREATE OR REPLACE FUNCTION dbo.F_GetCarExpenses(p_card int, p_currency int, p_branch int, p_current int, p_to timestamp DEFAULT NULL) RETURNS numeric
LANGUAGE sql STABLE AS $$
  SELECT COALESCE(sum(F_CarValue(d.ExpenseAmount, x.ExpenseCurrencyId, (SELECT l.ExchangePrice FROM Tb_AccEntry a JOIN Tb_AccEntry_Det l ON l.Entry_ID = a.ID
      WHERE a.KindEntry = 203 AND a.MoveID = x.Id LIMIT 1), p_currency, p_branch, p_current)), 0)
  FROM Tb_Car_Expense_Det d JOIN Tb_Car_Expense x ON x.Id = d.ExpenseId
  WHERE d.ExpenseCarId = p_card AND (p_to IS NULL OR x.ExpenseDate <= p_to)
$$;

-- A group with its cars, or a car; refused while a card of them exists.
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Car_Del(id int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  DELETE FROM Tb_Car WHERE Id = p_tb_car_del.id OR CarParent = p_tb_car_del.id;
  SELECT true
$$;

-- Writes the lines and cheque of voucher p_id and posts its entry in the voucher currency.
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Car_Expense_Post(p_id int, p_details json, p_check_no text, p_check_value numeric, p_check_date timestamp,
  p_maturity_date timestamp, p_bank_name text, p_bank_branch_name text, p_bank_address text, p_beneficiary_name text) LANGUAGE plpgsql AS $$
DECLARE h Tb_Car_Expense; g int; e int; r numeric; total numeric;
BEGIN
  SELECT * INTO h FROM Tb_Car_Expense WHERE Id = p_id;
  DELETE FROM Tb_Car_Expense_Det WHERE ExpenseId = p_id;
  DELETE FROM Tb_Checks_Info WHERE Move_ID = p_id;
  INSERT INTO Tb_Car_Expense_Det (ExpenseId, ExpenseIndex, ExpenseTypeId, ExpenseCarId, ExpenseAmount, ExpenseNote, ExpenseCostCenter)
    SELECT p_id, x.expenseindex, x.expensetypeid, x.expensecarcardid, x.expenseamount, x.expensenote, NULLIF(x.expensecostcenter, 0)
    FROM json_to_recordset(p_details) x(expenseindex int, expensetypeid int, expensecarcardid int, expenseamount numeric, expensenote text,
      expensecostcenter int);
  SELECT COALESCE(sum(ExpenseAmount), 0) INTO total FROM Tb_Car_Expense_Det WHERE ExpenseId = p_id;
  IF h.ExpenseMethod = 2 THEN
    INSERT INTO Tb_Checks_Info (Move_ID, Check_No, Check_Value, Check_Date, Maturity_Date, Bank_Name, Bank_Branch_Name, Bank_Address, Beneficiary_Name)
    VALUES (p_id, p_check_no, COALESCE(NULLIF(p_check_value, 0), total), p_check_date, p_maturity_date, p_bank_name, p_bank_branch_name,
      p_bank_address, p_beneficiary_name);
  END IF;
  g := (SELECT a.ID FROM F_LoadAccountsDefault('28', 0, h.ExpenseBranchId, h.ExpenseUserId) a LIMIT 1);
  IF g IS NULL THEN
    RAISE EXCEPTION 'no account for the default role 28';
  END IF;
  r := COALESCE((SELECT Price FROM F_Get_Exchange_Rate(h.ExpenseCurrencyId, F_Main_Currency(h.ExpenseBranchId), 2, NULL, h.ExpenseBranchId, 0,
    h.ExpenseUserId)), 1);
  e := F_AccEntry_New(203, p_id, h.ExpenseDate, h.ExpenseBranchId, h.ExpenseUserId, NULL);
  INSERT INTO Tb_AccEntry_Det (Entry_ID, Account_ID, Currency_ID, Debit, Credit, ExchangePrice, CostCenter_ID, Notes)
    SELECT e, g, h.ExpenseCurrencyId, d.ExpenseAmount, 0, r, d.ExpenseCostCenter, d.ExpenseNote
    FROM Tb_Car_Expense_Det d WHERE d.ExpenseId = p_id ORDER BY d.ExpenseIndex;
  INSERT INTO Tb_AccEntry_Det (Entry_ID, Account_ID, Currency_ID, Debit, Credit, ExchangePrice) VALUES (e, h.ExpensePayAccountId, h.ExpenseCurrencyId, 0, total, r);
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Car_Expense_Ins(INOUT expenseid int DEFAULT NULL, expensecode int DEFAULT NULL, expensedate timestamp DEFAULT NULL,
  expensemethod int DEFAULT NULL, expenseaccountid int DEFAULT NULL, expensecurrencyid int DEFAULT NULL, check_no text DEFAULT NULL,
  check_value numeric DEFAULT NULL, check_date timestamp DEFAULT NULL, maturity_date timestamp DEFAULT NULL, bank_name text DEFAULT NULL,
  bank_branch_name text DEFAULT NULL, bank_address text DEFAULT NULL, beneficiary_name text DEFAULT NULL, expenseuserid int DEFAULT NULL,
  expensebranchid int DEFAULT NULL, expensedetails json DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  INSERT INTO Tb_Car_Expense (Id, ExpenseNo, ExpenseDate, ExpenseMethod, ExpenseCurrencyId, ExpensePayAccountId, ExpenseUserId, ExpenseBranchId)
    VALUES (nextval('Seq_Move'), COALESCE((SELECT max(x.ExpenseNo) FROM Tb_Car_Expense x WHERE x.ExpenseBranchId = expensebranchid), 0) + 1,
      expensedate, COALESCE(expensemethod, 0), expensecurrencyid, expenseaccountid, expenseuserid, expensebranchid)
    RETURNING Tb_Car_Expense.Id INTO expenseid;
  CALL P_Tb_Car_Expense_Post(expenseid, expensedetails, check_no, check_value, check_date, maturity_date, bank_name, bank_branch_name, bank_address,
    beneficiary_name);
  returnsuccess := true;
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Car_Expense_Upd(expenseid int DEFAULT NULL, expensecode int DEFAULT NULL, expensedate timestamp DEFAULT NULL,
  expensemethod int DEFAULT NULL, expenseaccountid int DEFAULT NULL, expensecurrencyid int DEFAULT NULL, check_no text DEFAULT NULL,
  check_value numeric DEFAULT NULL, check_date timestamp DEFAULT NULL, maturity_date timestamp DEFAULT NULL, bank_name text DEFAULT NULL,
  bank_branch_name text DEFAULT NULL, bank_address text DEFAULT NULL, beneficiary_name text DEFAULT NULL, expenseuserid int DEFAULT NULL,
  expensebranchid int DEFAULT NULL, expensedetails json DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  UPDATE Tb_Car_Expense x SET ExpenseDate = expensedate, ExpenseMethod = COALESCE(expensemethod, 0), ExpenseCurrencyId = expensecurrencyid,
      ExpensePayAccountId = expenseaccountid, ExpenseUserId = expenseuserid
    WHERE x.Id = expenseid;
  IF NOT FOUND THEN
    RAISE EXCEPTION 'no car expense voucher %', expenseid;
  END IF;
  CALL P_Tb_Car_Expense_Post(expenseid, expensedetails, check_no, check_value, check_date, maturity_date, bank_name, bank_branch_name, bank_address,
    beneficiary_name);
  returnsuccess := true;
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Car_Expense_Del(id int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  DELETE FROM Tb_AccEntry WHERE KindEntry = 203 AND MoveID = p_tb_car_expense_del.id;
  DELETE FROM Tb_Checks_Info WHERE Move_ID = p_tb_car_expense_del.id;
  DELETE FROM Tb_Car_Expense WHERE Id = p_tb_car_expense_del.id;
  SELECT true
$$;

-- The expense lines of the branch's vouchers dated in the range (days included), of a car, a card
-- and an expense type when given (0 all), with their amounts in @CurrencyId.
CREATE OR REPLACE PROCEDURE dbo.P_Generate_Cars_Expenses(datefrom timestamp DEFAULT NULL, dateto timestamp DEFAULT NULL, currencyid int DEFAULT NULL,
  carid int DEFAULT NULL, cardid int DEFAULT NULL, expensesid int DEFAULT NULL, branchid int DEFAULT NULL, valuationbycurrentrate int DEFAULT NULL,
  INOUT r1 refcursor DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  OPEN r1 FOR
    SELECT x.Id, x.ExpenseDate, t.ExpenseName, c.CarNo, c.CarName, d.ExpenseCarId AS CardId, d.ExpenseAmount, x.ExpenseCurrencyId AS CurrencyId,
      xc.currency_name AS CurrencyName, d.ExpenseCostCenter AS CostCenterId, cc.CostCenter_Name AS CostCenterName, d.ExpenseNote,
      round(F_CarValue(d.ExpenseAmount, x.ExpenseCurrencyId, (SELECT l.ExchangePrice FROM Tb_AccEntry a JOIN Tb_AccEntry_Det l ON l.Entry_ID = a.ID
        WHERE a.KindEntry = 203 AND a.MoveID = x.Id LIMIT 1), currencyid, branchid, valuationbycurrentrate), 4) AS AdjustAmount,
      ac.currency_name AS AdjustCurrency
    FROM Tb_Car_Expense_Det d JOIN Tb_Car_Expense x ON x.Id = d.ExpenseId JOIN Tb_Car_Expense_Type t ON t.Id = d.ExpenseTypeId
      JOIN Tb_Car_Card k ON k.Id = d.ExpenseCarId JOIN Tb_Car c ON c.Id = k.CarId JOIN Tb_Currencies xc ON xc.ID = x.ExpenseCurrencyId
      JOIN Tb_Currencies ac ON ac.ID = currencyid LEFT JOIN Tb_CostCenters cc ON cc.ID = d.ExpenseCostCenter
    WHERE x.ExpenseBranchId = branchid AND x.ExpenseDate::date BETWEEN datefrom::date AND dateto::date
      AND (COALESCE(carid, 0) = 0 OR k.CarId = carid) AND (COALESCE(cardid, 0) = 0 OR d.ExpenseCarId = cardid)
      AND (COALESCE(expensesid, 0) = 0 OR d.ExpenseTypeId = expensesid)
    ORDER BY x.ExpenseDate, x.Id, d.ExpenseIndex;
END$$;
-- The cards in stock on @DateTo in the galleries of @ViewBranchId (0: the user's branches), or in
-- @GalleryId, bought (their last purchase line there) from @DateFrom on, of the cars whose number or
-- name holds @Car, with their property values of order 1 to 3, purchase price, expenses up to
-- @DateTo and their sum, in @CurrencyId.
CREATE OR REPLACE PROCEDURE dbo.P_Generate_CarsInventory(datefrom timestamp DEFAULT NULL, dateto timestamp DEFAULT NULL, galleryid int DEFAULT NULL,
  currencyid int DEFAULT NULL, car text DEFAULT NULL, viewbranchid int DEFAULT NULL, branchid int DEFAULT NULL, userid int DEFAULT NULL,
  valuationbycurrentrate int DEFAULT NULL, INOUT r1 refcursor DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  OPEN r1 FOR
    WITH s AS (SELECT l.InvoiceCarId AS card, l.InvoiceGalleryId AS gal FROM Tb_Car_Invoice_Det l JOIN Tb_Gallery g ON g.Id = l.InvoiceGalleryId
        WHERE l.InvoiceDate::date <= dateto::date AND (COALESCE(galleryid, 0) = 0 OR g.Id = galleryid)
          AND CASE WHEN COALESCE(viewbranchid, 0) <> 0 THEN g.BranchId = viewbranchid
            ELSE g.BranchId IN (SELECT f.Branch_ID FROM F_LoadUser_Branches(userid, 0) f) END
        GROUP BY 1, 2 HAVING sum(l.InvoiceInput - l.InvoiceOutput) > 0),
      v AS (SELECT s.card, s.gal, b.InvoiceDate, F_CarValue(b.InvoicePrice, b.InvoiceCurrencyId, b.InvoiceExchangePrice, currencyid, branchid,
          valuationbycurrentrate) AS pp, F_GetCarExpenses(s.card, currencyid, branchid, valuationbycurrentrate, dateto) AS se
        FROM s CROSS JOIN LATERAL (SELECT l.* FROM Tb_Car_Invoice_Det l WHERE l.InvoiceCarId = s.card AND l.InvoiceGalleryId = s.gal
          AND l.InvoiceInput > 0 AND l.InvoiceDate::date <= dateto::date ORDER BY l.InvoiceDate DESC LIMIT 1) b
        WHERE b.InvoiceDate >= datefrom::date)
    SELECT (row_number() OVER (ORDER BY g.GalleryName, c.CarNo, v.card))::int AS RowIndex, g.GalleryName, v.card AS CardId, c.Id, c.CarNo, c.CarName,
      p."1", p."2", p."3", v.InvoiceDate, round(v.pp, 4) AS PurchasePrice, round(v.se, 4) AS SumExpense, round(v.pp + v.se, 4) AS Total
    FROM v JOIN Tb_Gallery g ON g.Id = v.gal JOIN Tb_Car_Card k ON k.Id = v.card JOIN Tb_Car c ON c.Id = k.CarId
      CROSS JOIN LATERAL (SELECT max(CASE WHEN pr.PropertyOrder = 1 THEN dt.Value END) AS "1", max(CASE WHEN pr.PropertyOrder = 2 THEN dt.Value END) AS "2",
        max(CASE WHEN pr.PropertyOrder = 3 THEN dt.Value END) AS "3"
        FROM Tb_Car_Data dt JOIN Tb_Car_Property pr ON pr.Id = dt.PropertyId WHERE dt.CarId = v.card AND pr.PropertyType IN (0, 1, 2)) p
    WHERE (c.CarNo || ' ' || c.CarName) ILIKE '%' || COALESCE(car, '') || '%'
    ORDER BY 1;
END$$;
CREATE OR REPLACE VIEW dbo.Viw_Documents_Cars AS
  SELECT 203 AS KindEntry, Id AS ID, ExpenseDate AS DateEntry, ExpenseNo AS No_move, ExpenseBranchId AS Branch_ID, true AS Confirm_Status,
    NULL::text AS Notes, NULL::text AS R_UID
  FROM Tb_Car_Expense;
