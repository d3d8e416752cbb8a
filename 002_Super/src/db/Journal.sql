-- The journal. Every document that moves money posts one entry: a header in Tb_AccEntry (KindEntry =
-- the operation kind or document code of Tb_Operations_Acc, MoveID = the id of the document, so the
-- program finds the entry of a document by the pair, as OpenVoucherEntries does) and its lines in
-- Tb_AccEntry_Det, one amount on one account in one currency each. ExchangePrice is the price of the
-- line currency against the main currency of the branch, used as Currency_Method says; the trigger
-- stores the line in the main currency, debit minus credit, in ExchangeValue. Balances are the sums
-- of Credit - Debit over the entries that are not cancelled, as the program reads them: 0 or less a
-- debit balance (text 54), above 0 a credit balance (55).
-- A document procedure posts with F_AccEntry_New(kind, move id, date, branch, user, note), which
-- returns the header of the entry of that document (kept with its id when the document is saved
-- again, its lines dropped), then inserts the lines; deleting the document deletes its entry (the
-- lines and matching marks go with it).
CREATE TABLE dbo.Tb_AccEntry (ID serial PRIMARY KEY, DateEntry timestamp NOT NULL, KindEntry int NOT NULL, MoveID int, Branch_ID int NOT NULL,
  User_ID int, Cancel_Status boolean NOT NULL DEFAULT false, NoteEntry text);
CREATE INDEX ON dbo.Tb_AccEntry (KindEntry, MoveID);
CREATE TABLE dbo.Tb_AccEntry_Det (Entry_ID int NOT NULL REFERENCES Tb_AccEntry ON DELETE CASCADE, Account_ID int NOT NULL REFERENCES Tb_AccountsChart,
  Currency_ID int NOT NULL REFERENCES Tb_Currencies, Debit numeric NOT NULL DEFAULT 0, Credit numeric NOT NULL DEFAULT 0,
  ExchangePrice numeric NOT NULL DEFAULT 1, ExchangeValue numeric, CostCenter_ID int, Notes text);
CREATE INDEX ON dbo.Tb_AccEntry_Det (Entry_ID);
CREATE INDEX ON dbo.Tb_AccEntry_Det (Account_ID);

CREATE OR REPLACE FUNCTION dbo.F_AccEntry_Det_Value() RETURNS trigger LANGUAGE plpgsql AS $$
BEGIN
  NEW.ExchangeValue := NEW.Debit - NEW.Credit;
  IF NEW.Currency_ID <> F_Main_Currency((SELECT Branch_ID FROM Tb_AccEntry WHERE ID = NEW.Entry_ID)) AND NEW.ExchangePrice > 0 THEN
    NEW.ExchangeValue := CASE (SELECT Currency_Method FROM Tb_Currencies WHERE ID = NEW.Currency_ID)
      WHEN 1 THEN NEW.ExchangeValue / NEW.ExchangePrice ELSE NEW.ExchangeValue * NEW.ExchangePrice END;
  END IF;
  RETURN NEW;
END$$;
CREATE TRIGGER Tr_AccEntry_Det_Value BEFORE INSERT OR UPDATE ON dbo.Tb_AccEntry_Det FOR EACH ROW EXECUTE FUNCTION F_AccEntry_Det_Value();

-- The header of the entry of document (p_kind, p_move), its lines dropped, or a new one; a p_move of
-- NULL makes the entry its own document.
CREATE OR REPLACE FUNCTION dbo.F_AccEntry_New(p_kind int, p_move int, p_date timestamp, p_branch int, p_user int, p_note text) RETURNS int LANGUAGE plpgsql AS $$
DECLARE e int;
BEGIN
  UPDATE Tb_AccEntry SET DateEntry = p_date, Branch_ID = p_branch, User_ID = p_user, NoteEntry = p_note
    WHERE KindEntry = p_kind AND MoveID = p_move RETURNING ID INTO e;
  IF e IS NULL THEN
    INSERT INTO Tb_AccEntry (DateEntry, KindEntry, MoveID, Branch_ID, User_ID, NoteEntry)
      VALUES (p_date, p_kind, p_move, p_branch, p_user, p_note) RETURNING ID INTO e;
    UPDATE Tb_AccEntry SET MoveID = e WHERE ID = e AND MoveID IS NULL;
  END IF;
  DELETE FROM Tb_AccEntry_Det WHERE Entry_ID = e;
  RETURN e;
END$$;
CREATE OR REPLACE PROCEDURE dbo.p_Tb_AccEntry_Ins(INOUT id int DEFAULT NULL, dateentry timestamp DEFAULT NULL, kindentry int DEFAULT NULL,
  branch_id int DEFAULT NULL, currency_id text DEFAULT NULL, documentno text DEFAULT NULL, noteentry text DEFAULT NULL,
  auditor_name text DEFAULT NULL, auditor_date text DEFAULT NULL, user_id int DEFAULT NULL, accentry_det json DEFAULT NULL,
  INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
BEGIN
  id := F_AccEntry_New(kindentry, NULL, dateentry, branch_id, user_id, noteentry);
  INSERT INTO Tb_AccEntry_Det (Entry_ID, Account_ID, Currency_ID, Debit, Credit, ExchangePrice, CostCenter_ID, Notes)
    SELECT id, x.account_id, x.currency_id, COALESCE(x.debt, 0), COALESCE(x.credit, 0), COALESCE(NULLIF(x.exchangeprice, 0), 1),
      NULLIF(x.costcenter_id, 0), x.notes
    FROM json_to_recordset(accentry_det) x(debt numeric, credit numeric, account_id int, currency_id int, exchangeprice numeric,
      costcenter_id int, notes text);
  returnsuccess := true;
END$$;

-- Balance per currency, Credit - Debit, of an account in the entries of the branch.
CREATE OR REPLACE FUNCTION dbo.F_Read_BalanceAccount(p_account int, p_user int, p_branch int)
RETURNS TABLE (Currency_ID int, Currency_name text, Balance numeric) LANGUAGE sql STABLE AS $$
  SELECT c.ID, c.currency_name, sum(d.Credit - d.Debit)
  FROM Tb_AccEntry_Det d JOIN Tb_AccEntry e ON e.ID = d.Entry_ID JOIN Tb_Currencies c ON c.ID = d.Currency_ID
  WHERE d.Account_ID = p_account AND e.Branch_ID = p_branch AND NOT e.Cancel_Status
  GROUP BY c.ID, c.currency_name ORDER BY c.ID
$$;
CREATE OR REPLACE FUNCTION dbo.F_Get_Balance_Account(p_account int, p_currency int, p_user int, p_branch int) RETURNS float8 LANGUAGE sql STABLE AS $$
  SELECT COALESCE((SELECT b.Balance FROM F_Read_BalanceAccount(p_account, p_user, p_branch) b WHERE b.Currency_ID = p_currency), 0)
$$;
-- A cash account (under the roles 1 and 2) may not pay more than its (debit) balance.
CREATE OR REPLACE PROCEDURE dbo.P_Checkup_AccountBalance_Exceed(account_id int DEFAULT NULL, currency_id int DEFAULT NULL, amount float8 DEFAULT NULL,
  branch_id int DEFAULT NULL, user_id int DEFAULT NULL, INOUT process boolean DEFAULT NULL) LANGUAGE sql AS $$
  SELECT account_id NOT IN (SELECT a.ID FROM F_LoadAccountsDefault('1, 2', 0, 0, 0) a)
    OR -F_Get_Balance_Account(account_id, currency_id, user_id, branch_id) >= amount
$$;
-- 1 the date may take entries, 2 it may not: it is later than today.
CREATE OR REPLACE FUNCTION dbo.F_Checkup_EntryDate(p_date date, p_branch int, p_user int) RETURNS int LANGUAGE sql STABLE AS $$
  SELECT CASE WHEN p_date > current_date THEN 2 ELSE 1 END
$$;

-- Matching marks on the lines of one account in one entry (Matching_Type 1 to 3).
CREATE TABLE dbo.Tb_AccountsMatching (ID serial PRIMARY KEY, Entry_ID int NOT NULL REFERENCES Tb_AccEntry ON DELETE CASCADE, Account_ID int NOT NULL,
  Matching_Currency int, Matching_Amount numeric, Matching_Notes text NOT NULL DEFAULT '', Matching_Type int NOT NULL, User_ID int, Branch_ID int);
CREATE OR REPLACE PROCEDURE dbo.P_Tb_AccountsMatching(INOUT id int DEFAULT NULL, entry_id int DEFAULT NULL, account_id int DEFAULT NULL,
  matching_currency int DEFAULT NULL, matching_amount numeric DEFAULT NULL, matching_notes text DEFAULT NULL, user_id int DEFAULT NULL,
  branch_id int DEFAULT NULL, matching_type int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  INSERT INTO Tb_AccountsMatching (Entry_ID, Account_ID, Matching_Currency, Matching_Amount, Matching_Notes, Matching_Type, User_ID, Branch_ID)
  VALUES (entry_id, account_id, matching_currency, matching_amount, COALESCE(matching_notes, ''), matching_type, user_id, branch_id)
  RETURNING ID, true
$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_AccountsMatching_Del(id int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  DELETE FROM Tb_AccountsMatching WHERE ID = p_tb_accountsmatching_del.id;
  SELECT true
$$;
-- Moves the lines of the source account, in the entries of the branch dated in the range (days
-- included) of the listed kinds (a text such as 3, 5), to the target account; their matching marks
-- go with them or, when KeepMatching is 0, are dropped.
CREATE OR REPLACE PROCEDURE dbo.P_TransferAccount(source_account int DEFAULT NULL, target_account int DEFAULT NULL, from_date timestamp DEFAULT NULL,
  to_date timestamp DEFAULT NULL, operate_no text DEFAULT NULL, branch_id int DEFAULT NULL, user_id int DEFAULT NULL,
  keepmatching int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  WITH l AS (UPDATE Tb_AccEntry_Det d SET Account_ID = target_account FROM Tb_AccEntry e
      WHERE d.Entry_ID = e.ID AND d.Account_ID = source_account AND e.Branch_ID = p_transferaccount.branch_id
        AND e.DateEntry::date BETWEEN from_date::date AND to_date::date
        AND e.KindEntry IN (SELECT trim(k)::int FROM unnest(string_to_array(operate_no, ',')) k)
      RETURNING d.Entry_ID),
    m AS (DELETE FROM Tb_AccountsMatching a WHERE keepmatching = 0 AND a.Account_ID = source_account AND a.Entry_ID IN (SELECT Entry_ID FROM l))
  UPDATE Tb_AccountsMatching a SET Account_ID = target_account
    WHERE keepmatching <> 0 AND a.Account_ID = source_account AND a.Entry_ID IN (SELECT Entry_ID FROM l);
  SELECT true
$$;

-- Cheques of the documents paid by cheque, joined to them by Move_ID alone: documents that keep
-- cheques take their ids from Seq_Move, so no two of them share an id.
CREATE SEQUENCE dbo.Seq_Move;
CREATE TABLE dbo.Tb_Checks_Info (Move_ID int NOT NULL, Check_No text, Check_Value numeric, Check_Date timestamp, Maturity_Date timestamp,
  Bank_Name text, Bank_Branch_Name text, Bank_Address text, Beneficiary_Name text);
CREATE INDEX ON dbo.Tb_Checks_Info (Move_ID);
-- Cheque movements, each in the cheque collecting document Parent_ID.
CREATE TABLE dbo.Tb_Checks_Move (ID serial PRIMARY KEY, Parent_ID int NOT NULL);
