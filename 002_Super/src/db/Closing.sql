-- Closing vouchers (document code 17): each line is posted as it stands (Read balances gives each
-- balance of the template accounts the line that closes it, a credit balance a debit and the other
-- way round); the closing account takes the difference of all the lines in the voucher currency, at
-- the break-even rates.
CREATE TABLE dbo.Tb_Closing (Id serial PRIMARY KEY, No int NOT NULL, Date timestamp NOT NULL, AccountId int NOT NULL REFERENCES Tb_AccountsChart,
  CurrencyId int NOT NULL REFERENCES Tb_Currencies, Note text NOT NULL DEFAULT '', UserId int, BranchId int NOT NULL);
CREATE TABLE dbo.Tb_Closing_Det (ClosingId int NOT NULL REFERENCES Tb_Closing ON DELETE CASCADE, AccountId int NOT NULL REFERENCES Tb_AccountsChart,
  CurrencyId int NOT NULL REFERENCES Tb_Currencies, Debit numeric NOT NULL DEFAULT 0, Credit numeric NOT NULL DEFAULT 0, Note text);
CREATE INDEX ON dbo.Tb_Closing_Det (ClosingId);
-- The accounts the closing voucher reads the balances of, per branch.
CREATE TABLE dbo.Tb_Closing_Template (BranchId int NOT NULL, AccountId int NOT NULL, CurrencyId int);

-- Writes the lines of voucher p_id and posts its entry.
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Closing_Post(p_id int, p_details json) LANGUAGE plpgsql AS $$
DECLARE h Tb_Closing; e int;
BEGIN
  SELECT * INTO h FROM Tb_Closing WHERE Id = p_id;
  DELETE FROM Tb_Closing_Det WHERE ClosingId = p_id;
  INSERT INTO Tb_Closing_Det (ClosingId, AccountId, CurrencyId, Debit, Credit, Note)
    SELECT p_id, x.accountid, x.currencyid, COALESCE(x.debit, 0), COALESCE(x.credit, 0), x.note
    FROM json_to_recordset(p_details) x(accountid int, currencyid int, debit numeric, credit numeric, note text);
  e := F_AccEntry_New(17, p_id, h.Date, h.BranchId, h.UserId, h.Note);
  INSERT INTO Tb_AccEntry_Det (Entry_ID, Account_ID, Currency_ID, Debit, Credit, ExchangePrice, Notes)
    SELECT e, l.AccountId, l.CurrencyId, l.Debit, l.Credit, r.p, l.Note
    FROM Tb_Closing_Det l CROSS JOIN LATERAL (SELECT COALESCE((SELECT Price FROM F_Get_Exchange_Rate(l.CurrencyId,
      F_Main_Currency(h.BranchId), 2, NULL, h.BranchId, 0, h.UserId)), 1) AS p) r
    WHERE l.ClosingId = p_id;
  INSERT INTO Tb_AccEntry_Det (Entry_ID, Account_ID, Currency_ID, Debit, Credit, ExchangePrice, Notes)
    SELECT e, h.AccountId, h.CurrencyId, greatest(-s.v, 0), greatest(s.v, 0), COALESCE((SELECT Price FROM F_Get_Exchange_Rate(h.CurrencyId,
      F_Main_Currency(h.BranchId), 2, NULL, h.BranchId, 0, h.UserId)), 1), h.Note
    FROM (SELECT round(sum((l.Debit - l.Credit) * COALESCE((SELECT CASE r.Method WHEN 1 THEN 1 / r.Price ELSE r.Price END
        FROM F_Get_Exchange_Rate(l.CurrencyId, h.CurrencyId, 2, NULL, h.BranchId, 0, h.UserId) r), 1))::numeric, 4) AS v
      FROM Tb_Closing_Det l WHERE l.ClosingId = p_id) s
    WHERE s.v <> 0;
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Closing_Ins(INOUT id int DEFAULT NULL, code int DEFAULT NULL, date timestamp DEFAULT NULL, accountid int DEFAULT NULL,
  currencyid int DEFAULT NULL, note text DEFAULT NULL, userid int DEFAULT NULL, branchid int DEFAULT NULL, details json DEFAULT NULL,
  INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  INSERT INTO Tb_Closing (No, Date, AccountId, CurrencyId, Note, UserId, BranchId)
    VALUES (COALESCE((SELECT max(c.No) FROM Tb_Closing c WHERE c.BranchId = branchid), 0) + 1, date, accountid, currencyid,
      COALESCE(note, ''), userid, branchid) RETURNING Tb_Closing.Id INTO id;
  CALL P_Tb_Closing_Post(id, details);
  returnsuccess := true;
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Closing_Upd(id int DEFAULT NULL, date timestamp DEFAULT NULL, accountid int DEFAULT NULL, currencyid int DEFAULT NULL,
  note text DEFAULT NULL, userid int DEFAULT NULL, branchid int DEFAULT NULL, details json DEFAULT NULL,
  INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  UPDATE Tb_Closing c SET Date = date, AccountId = accountid, CurrencyId = currencyid, Note = COALESCE(note, ''), UserId = userid
    WHERE c.Id = id;
  CALL P_Tb_Closing_Post(id, details);
  returnsuccess := true;
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Closing_Del(id int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  DELETE FROM Tb_AccEntry WHERE KindEntry = 17 AND MoveID = p_tb_closing_del.id;
  DELETE FROM Tb_Closing WHERE Id = p_tb_closing_del.id;
  SELECT true
$$;
