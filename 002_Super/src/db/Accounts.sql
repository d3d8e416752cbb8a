-- Chart of accounts (levels 1 to 4; level 4 takes the entries, level 3 accounts may be default
-- parents; Acc_Kind 3 is a final account), the branches and currencies each account is used in,
-- default accounts by role, operation kinds, commission kinds, cost centers.
-- FinalAccount_ID: the final account (Acc_Kind 3) the balance of an account goes into, given on the
-- account or on its nearest ancestor; on a final account, the one its result goes into (none on the
-- last, the balance sheet). Mobile and City of an account show in and filter the trial balance.
CREATE TABLE dbo.Tb_AccountsChart (ID serial PRIMARY KEY, Acc_No text NOT NULL, Acc_Serial_No text NOT NULL DEFAULT '', Acc_Name text NOT NULL,
  Acc_Name_Latin text, ParentID int NOT NULL DEFAULT 0, Acc_Level int NOT NULL, Acc_Kind int NOT NULL DEFAULT 0,
  Acc_ISDefault boolean NOT NULL DEFAULT false, ListNo numeric, FinalAccount_ID int, Mobile text, City text);
CREATE TABLE dbo.Tb_AccountsChart_Branches (Account_ID int REFERENCES Tb_AccountsChart ON DELETE CASCADE, Branch_ID int REFERENCES Tb_Branches,
  PRIMARY KEY (Account_ID, Branch_ID));
CREATE TABLE dbo.Tb_AccountsChart_Currencies (Account_ID int REFERENCES Tb_AccountsChart ON DELETE CASCADE, Currency_ID int REFERENCES Tb_Currencies,
  PRIMARY KEY (Account_ID, Currency_ID));
-- D_Module as in Tb_Operations_Acc: 0 accounts, 1 exchange, 2 remittances. Roles 1 to 25 are written by the program.
CREATE TABLE dbo.Tb_AccountsDefault (Default_ID int PRIMARY KEY, Default_Acc_No int NOT NULL DEFAULT 0, D_Acc_Name text, D_Acc_Name_Latin text,
  D_Module int NOT NULL DEFAULT 0);
INSERT INTO Tb_AccountsDefault VALUES (26, 40, 'رأس المال', 'Capital', 0), (28, 41, 'مصاريف المشتريات', 'Purchase Expenses', 0),
  (29, 43, 'إضافات المبيعات', 'Sales Additions', 0), (30, 42, 'إضافات المشتريات', 'Purchase Additions', 0);
-- The journal KindEntry values; kinds 1 to 78 are written by the program, the document codes by their scripts.
CREATE TABLE dbo.Tb_Operations_Acc (Operate_No int PRIMARY KEY, Operate_Title text, Operate_Title_Latin text, Operate_Module int NOT NULL DEFAULT 0);
INSERT INTO Tb_Operations_Acc VALUES (17, 'سند إقفال', 'Closing Voucher', 0);
-- Commision_Type 0 taken from the customer, 1 paid by us. ID is last: the program inserts the other columns by position.
CREATE TABLE dbo.Tb_CommissionsDefined (CommisionDesc text, CommisionDesc_Latin text, CommisionDesc_Visible boolean NOT NULL DEFAULT true,
  Commision_Type int NOT NULL DEFAULT 0, ID serial PRIMARY KEY);
CREATE TABLE dbo.Tb_CostCenters (ID serial PRIMARY KEY, CostCenter_Name text NOT NULL, IS_Active boolean NOT NULL DEFAULT true);

CREATE OR REPLACE VIEW dbo.Viw_AccountsDefault AS
  SELECT d.Default_ID, d.D_Acc_Name, d.Default_Acc_No, COALESCE(a.Acc_No, '') AS Acc_No, COALESCE(a.Acc_Name, '') AS Acc_Name
  FROM Tb_AccountsDefault d LEFT JOIN Tb_AccountsChart a ON a.ID = d.Default_Acc_No;

-- Accounts of a level (0 all) used in the currency (0 all); Branch_ID is p_branch when the account is used in it.
CREATE OR REPLACE FUNCTION dbo.F_LoadAccountSearchBy(p_level int, p_currency int, p_branch int, p_user int)
RETURNS TABLE (ID int, Acc_No text, Acc_Serial_No text, Acc_Name text, Acc_Kind int, Branch_ID int, Acc_ISDefault boolean)
LANGUAGE sql STABLE AS $$
  SELECT a.ID, a.Acc_No, a.Acc_Serial_No, a.Acc_Name, a.Acc_Kind, b.Branch_ID, a.Acc_ISDefault
  FROM Tb_AccountsChart a LEFT JOIN Tb_AccountsChart_Branches b ON b.Account_ID = a.ID AND b.Branch_ID = p_branch
  WHERE (p_level = 0 OR a.Acc_Level = p_level)
    AND (p_currency = 0 OR EXISTS (SELECT 1 FROM Tb_AccountsChart_Currencies c WHERE c.Account_ID = a.ID AND c.Currency_ID = p_currency))
  ORDER BY a.Acc_No
$$;
-- The accounts under the parents of the listed roles (a text such as 1, 2) used in the branch and the currency (0 all).
CREATE OR REPLACE FUNCTION dbo.F_LoadAccountsDefault(p_kinds text, p_currency int, p_branch int, p_user int)
RETURNS TABLE (ID int, Acc_No text, Acc_Serial_No text, Acc_Name text, Branch_ID int) LANGUAGE sql STABLE AS $$
  SELECT a.ID, a.Acc_No, a.Acc_Serial_No, a.Acc_Name, b.Branch_ID
  FROM Tb_AccountsDefault d JOIN Tb_AccountsChart a ON a.ParentID = d.Default_Acc_No AND d.Default_Acc_No <> 0
    JOIN Tb_AccountsChart_Branches b ON b.Account_ID = a.ID AND (p_branch = 0 OR b.Branch_ID = p_branch)
  WHERE d.Default_ID IN (SELECT trim(k)::int FROM unnest(string_to_array(p_kinds, ',')) k)
    AND (p_currency = 0 OR EXISTS (SELECT 1 FROM Tb_AccountsChart_Currencies c WHERE c.Account_ID = a.ID AND c.Currency_ID = p_currency))
  ORDER BY d.Default_ID, a.Acc_No
$$;

-- Rows of the table named by the root element, one child element each, its attributes named as the
-- columns in lower case (a row without one of them takes the column's default); a serial ID given in
-- the file moves the sequence past it.
CREATE OR REPLACE PROCEDURE dbo.P_XML_Insert(xmlfile xml DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
DECLARE t text := lower(array_to_string(xpath('name(/*)', xmlfile), '')); cols text; defs text; s text;
BEGIN
  SELECT string_agg(a.attname, ', ' ORDER BY a.attnum),
    string_agg(format('%I %s PATH %L', a.attname, format_type(a.atttypid, a.atttypmod), '@' || a.attname)
      || COALESCE(' DEFAULT ' || pg_get_expr(d.adbin, d.adrelid), ''), ', ' ORDER BY a.attnum)
    INTO cols, defs FROM pg_attribute a LEFT JOIN pg_attrdef d ON d.adrelid = a.attrelid AND d.adnum = a.attnum
    WHERE a.attrelid = t::regclass AND a.attnum > 0 AND NOT a.attisdropped AND xpath_exists('/*/*/@' || a.attname, xmlfile);
  EXECUTE format('INSERT INTO %I (%s) SELECT %s FROM xmltable(%L PASSING $1 COLUMNS %s)', t, cols, cols, '/*/*', defs) USING xmlfile;
  s := pg_get_serial_sequence(t, 'id') FROM pg_attribute WHERE attrelid = t::regclass AND attname = 'id';
  IF s IS NOT NULL THEN EXECUTE format('SELECT setval(%L, (SELECT max(id) FROM %I))', s, t); END IF;
  returnsuccess := true;
END$$;
-- After the chart: every branch gets every currency, every level 4 account without currencies gets them all.
CREATE OR REPLACE PROCEDURE dbo.P_SetCurrenciesAcc(INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  INSERT INTO Tb_Branch_Currencies (Branch_ID, Currecny_ID, Currecny_Order)
    SELECT b.ID, c.ID, c.ID FROM Tb_Branches b, Tb_Currencies c
    WHERE NOT EXISTS (SELECT 1 FROM Tb_Branch_Currencies x WHERE x.Branch_ID = b.ID AND x.Currecny_ID = c.ID);
  INSERT INTO Tb_AccountsChart_Currencies (Account_ID, Currency_ID)
    SELECT a.ID, c.ID FROM Tb_AccountsChart a, Tb_Currencies c
    WHERE a.Acc_Level = 4 AND NOT EXISTS (SELECT 1 FROM Tb_AccountsChart_Currencies x WHERE x.Account_ID = a.ID);
  SELECT true
$$;
CREATE OR REPLACE PROCEDURE dbo.p_Tb_AccountsDefault_Upd(accdefault json DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  UPDATE Tb_AccountsDefault d SET Default_Acc_No = x.default_acc_no
    FROM json_to_recordset(accdefault) x(id int, default_acc_no int) WHERE d.Default_ID = x.id;
  SELECT true
$$;
