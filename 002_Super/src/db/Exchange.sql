-- Tellers (cash boxes) of a branch, Teller_Kind 0 exchange, 1 cash: each keeps its cash on a level 4
-- account of the branch, in its base currency and the allowed currencies of Tb_ExcTeller_Det, in
-- their order. Teller transactions move cash from a teller to a teller (operation kind 54).
CREATE TABLE dbo.Tb_ExcTeller (ID serial PRIMARY KEY, Teller_Kind int NOT NULL DEFAULT 0, Branch_ID int NOT NULL REFERENCES Tb_Branches,
  Account_ID int NOT NULL REFERENCES Tb_AccountsChart, Teller_Currency_ID int REFERENCES Tb_Currencies, Teller_Desc text NOT NULL,
  Teller_Desc_Latin text NOT NULL DEFAULT '', Teller_Limit numeric NOT NULL DEFAULT 0, Notes text NOT NULL DEFAULT '',
  IS_Active boolean NOT NULL DEFAULT true, Last_Upddate timestamp NOT NULL DEFAULT LOCALTIMESTAMP);
CREATE TABLE dbo.Tb_ExcTeller_Det (Parent_ID int REFERENCES Tb_ExcTeller ON DELETE CASCADE, Currency_ID int REFERENCES Tb_Currencies,
  Currency_Order int NOT NULL DEFAULT 0, IS_Active boolean NOT NULL DEFAULT true, PRIMARY KEY (Parent_ID, Currency_ID));
CREATE TABLE dbo.Tb_ExcTransactions (ID serial PRIMARY KEY, Tran_No int NOT NULL, Tran_Date timestamp NOT NULL,
  Branch_ID_F int NOT NULL REFERENCES Tb_Branches, Teller_ID_F int NOT NULL REFERENCES Tb_ExcTeller,
  Branch_ID_To int NOT NULL REFERENCES Tb_Branches, Teller_ID_To int NOT NULL REFERENCES Tb_ExcTeller,
  Notes text NOT NULL DEFAULT '', Confirm_Status boolean DEFAULT false, User_ID int);

CREATE OR REPLACE VIEW dbo.Viw_ExcTeller AS
  SELECT t.ID, t.Branch_ID, t.IS_Active, t.Teller_Kind, t.Teller_Desc, t.Teller_Desc_Latin, t.Account_ID, a.Acc_No, a.Acc_Name,
    t.Teller_Currency_ID, t.Teller_Limit, t.Notes, t.Last_Upddate
  FROM Tb_ExcTeller t JOIN Tb_AccountsChart a ON a.ID = t.Account_ID;
CREATE OR REPLACE VIEW dbo.Viw_ExcTeller_Det AS
  SELECT d.Parent_ID, d.Currency_ID, c.currency_name, d.Currency_Order FROM Tb_ExcTeller_Det d JOIN Tb_Currencies c ON c.ID = d.Currency_ID;
CREATE OR REPLACE VIEW dbo.Viw_ExcTransactions AS
  SELECT x.ID, x.Tran_Date, x.Tran_No, x.Branch_ID_F, bf.Branch_Name AS BranchFrom, x.Teller_ID_F, tf.Teller_Desc AS TellerFrom,
    x.Branch_ID_To, bt.Branch_Name AS BranchTo, x.Teller_ID_To, tt.Teller_Desc AS TellerTo, x.Notes, x.Confirm_Status, x.User_ID
  FROM Tb_ExcTransactions x JOIN Tb_Branches bf ON bf.ID = x.Branch_ID_F JOIN Tb_ExcTeller tf ON tf.ID = x.Teller_ID_F
    JOIN Tb_Branches bt ON bt.ID = x.Branch_ID_To JOIN Tb_ExcTeller tt ON tt.ID = x.Teller_ID_To
  ORDER BY x.Tran_Date, x.ID;

-- The currencies of the branch that the account is used in, less those the teller (0 a new one) already has.
CREATE OR REPLACE FUNCTION dbo.F_LoadExchTellerNewCurr(p_branch int, p_account int, p_teller int)
RETURNS TABLE (Currecny_ID int, currency_name text) LANGUAGE sql STABLE AS $$
  SELECT b.Currecny_ID, b.currency_name FROM Viw_Branch_Currencies b
  WHERE b.Branch_ID = p_branch AND EXISTS (SELECT 1 FROM Tb_AccountsChart_Currencies c WHERE c.Account_ID = p_account AND c.Currency_ID = b.Currecny_ID)
    AND NOT EXISTS (SELECT 1 FROM Tb_ExcTeller_Det d WHERE d.Parent_ID = p_teller AND d.Currency_ID = b.Currecny_ID)
  ORDER BY b.Currecny_Order, b.Currecny_ID
$$;
-- The active tellers of the kind in the branch, when the user works in that branch.
CREATE OR REPLACE FUNCTION dbo.F_LoadExchUser_Teller(p_user int, p_branch int, p_kind int) RETURNS TABLE (ID int, Teller_Desc text) LANGUAGE sql STABLE AS $$
  SELECT t.ID, t.Teller_Desc FROM Tb_ExcTeller t
  WHERE t.Branch_ID = p_branch AND t.Teller_Kind = p_kind AND t.IS_Active
    AND EXISTS (SELECT 1 FROM Tb_User_Branches u WHERE u.User_ID = p_user AND u.Branch_ID = p_branch AND u.Is_Active)
  ORDER BY t.ID
$$;

CREATE OR REPLACE PROCEDURE dbo.P_Tb_ExcTeller_Det(p_id int, p_det json) LANGUAGE sql AS $$
  DELETE FROM Tb_ExcTeller_Det WHERE Parent_ID = p_id;
  INSERT INTO Tb_ExcTeller_Det (Parent_ID, Currency_ID, Currency_Order, IS_Active)
    SELECT p_id, x.currency_id, x.currency_order, COALESCE(x.is_active, true)
    FROM json_to_recordset(p_det) x(currency_id int, currency_order int, is_active boolean);
$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_ExcTeller_Ins(INOUT id int DEFAULT NULL, teller_kind int DEFAULT NULL, branch_id int DEFAULT NULL,
  account_id int DEFAULT NULL, teller_currency_id int DEFAULT NULL, teller_desc text DEFAULT NULL, teller_desc_latin text DEFAULT NULL,
  teller_limit numeric DEFAULT NULL, notes text DEFAULT NULL, is_active boolean DEFAULT NULL, excteller_det json DEFAULT NULL,
  INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  INSERT INTO Tb_ExcTeller (Teller_Kind, Branch_ID, Account_ID, Teller_Currency_ID, Teller_Desc, Teller_Desc_Latin, Teller_Limit, Notes, IS_Active)
    VALUES (COALESCE(teller_kind, 0), branch_id, account_id, teller_currency_id, teller_desc, COALESCE(teller_desc_latin, ''),
      COALESCE(teller_limit, 0), COALESCE(notes, ''), COALESCE(is_active, true)) RETURNING Tb_ExcTeller.ID INTO id;
  CALL P_Tb_ExcTeller_Det(id, excteller_det);
  returnsuccess := true;
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_ExcTeller_Upd(id int DEFAULT NULL, teller_desc text DEFAULT NULL, teller_desc_latin text DEFAULT NULL,
  teller_limit numeric DEFAULT NULL, notes text DEFAULT NULL, is_active boolean DEFAULT NULL, excteller_det json DEFAULT NULL,
  INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  UPDATE Tb_ExcTeller t SET Teller_Desc = teller_desc, Teller_Desc_Latin = COALESCE(teller_desc_latin, ''), Teller_Limit = COALESCE(teller_limit, 0),
    Notes = COALESCE(notes, ''), IS_Active = COALESCE(is_active, true), Last_Upddate = LOCALTIMESTAMP
    WHERE t.ID = id;
  CALL P_Tb_ExcTeller_Det(id, excteller_det);
  returnsuccess := true;
END$$;
-- A teller named in a transaction stays (the reference refuses the delete).
CREATE OR REPLACE PROCEDURE dbo.p_Tb_ExcTeller_Del(id int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  DELETE FROM Tb_ExcTeller WHERE ID = p_tb_excteller_del.id;
  SELECT true
$$;
CREATE OR REPLACE VIEW dbo.Viw_Documents_Exchange AS
  SELECT 54 AS KindEntry, ID, Tran_Date AS DateEntry, Tran_No AS No_move, Branch_ID_F AS Branch_ID, COALESCE(Confirm_Status, false) AS Confirm_Status,
    Notes, NULL::text AS R_UID
  FROM Tb_ExcTransactions;
