-- Remittances, sending side. A remittance (Tb_Rem_Storage, R_Kind 71 received at the counter, 74
-- bank remittance) is an amount R_Amount in R_Currency_ID sent from a sender to a beneficiary, of
-- which the commission R_Commission_V is kept: the beneficiary is owed R_Amount - R_Commission_V,
-- which the paying side pays, in part or in full. The receipt side (In) is what the sender pays,
-- in its currency, method and account; the sending side (Out) what the agent or account that
-- delivers it is owed. Each side has its commission (Comm_ID_* of Tb_CommissionsDefined:
-- Commision_Type 0 taken by us, added to what the sender pays and taken off what the agent is
-- owed; 1 paid by us, the other way round) in its own currency with its price to the side's
-- currency. Prices are used as Currency_Method_* says: 0 multiply, 1 divide.
-- Ids come from Seq_Move (a bank receipt may carry a cheque); R_UID is the general number, the
-- branch id followed by six digits; R_No counts per branch and kind.
-- Lock_Status, Confirm_Status and Cancel_Status are set by p_UpdateSpecificColumn; cancelling
-- cancels the entry.
CREATE TABLE dbo.Tb_CardInfo (ID serial PRIMARY KEY, F_Name text NOT NULL, FatherName text, L_Name text NOT NULL DEFAULT '', Card_Address text,
  Card_Mob1 text);
CREATE TABLE dbo.Tb_ExcReasons (ID serial PRIMARY KEY, Reason_Desc text NOT NULL, IS_Active boolean NOT NULL DEFAULT true,
  Display_Type int NOT NULL DEFAULT 0, Branch_id int NOT NULL DEFAULT 0);
-- Offices of the agents that deliver remittances; the offices of one agent share its account.
CREATE TABLE dbo.Tb_Agents (ID serial PRIMARY KEY, Agent_Name text NOT NULL, Agent_Address text, Agent_Phones text,
  Account_ID int NOT NULL REFERENCES Tb_AccountsChart);
CREATE TABLE dbo.Tb_Banks (ID serial PRIMARY KEY, Bank_Name text NOT NULL, Bank_Address text, Code_Type text, Code_No text);
CREATE TABLE dbo.Tb_Rem_Storage (ID int PRIMARY KEY DEFAULT nextval('Seq_Move'), R_Kind int NOT NULL, R_No int NOT NULL, R_UID bigint NOT NULL UNIQUE,
  R_Date timestamp NOT NULL, Branch_ID int NOT NULL REFERENCES Tb_Branches, User_ID int, R_Method int NOT NULL DEFAULT 0,
  Delivery_option int NOT NULL DEFAULT 0, OptInMinute int NOT NULL DEFAULT 0, R_Currency_ID int REFERENCES Tb_Currencies, R_Amount numeric,
  R_Commission_P numeric NOT NULL DEFAULT 0, R_Commission_V numeric NOT NULL DEFAULT 0, Country_ID int, City_ID int,
  Sender_ID int REFERENCES Tb_CardInfo, Sender_Address text, Beneficiary_ID int REFERENCES Tb_CardInfo, Beneficiary_Address text,
  Beneficiary_Phones text, Reason_ID int, UID_In text, Notes text NOT NULL DEFAULT '',
  Type_Move int NOT NULL DEFAULT 0, Bank_Type int NOT NULL DEFAULT 0, Account_ID_IN int REFERENCES Tb_AccountsChart,
  Currency_ID_IN int REFERENCES Tb_Currencies, Currency_Method_IN int NOT NULL DEFAULT 0, ExchangePrice_In numeric NOT NULL DEFAULT 1, Amount_In numeric,
  Comm_ID_In int NOT NULL DEFAULT 0, Commission_P_In numeric NOT NULL DEFAULT 0, Commission_OF_Amount numeric NOT NULL DEFAULT 0,
  Comm_Currency_ID_In int, Comm_Method_In int NOT NULL DEFAULT 0, ExchangePrice_In_Comm numeric NOT NULL DEFAULT 1,
  Comm_Exch_Value_In numeric NOT NULL DEFAULT 0, Net_Amount_In numeric,
  Account_ID_Out int REFERENCES Tb_AccountsChart, Agent_ID int REFERENCES Tb_Agents, Currency_ID_Out int REFERENCES Tb_Currencies,
  Currency_Method_Out int NOT NULL DEFAULT 0, ExchangePrice_Out numeric NOT NULL DEFAULT 1, Amount_Out numeric, Comm_ID_Out int NOT NULL DEFAULT 0,
  Commission_P_Out numeric NOT NULL DEFAULT 0, Commission_OF_Amount_Out numeric NOT NULL DEFAULT 0, Comm_Currency_ID_Out int,
  Comm_Method_Out int NOT NULL DEFAULT 0, ExchangePrice_Out_Comm numeric NOT NULL DEFAULT 1, Comm_Exch_Value_Out numeric NOT NULL DEFAULT 0,
  Net_Amount_Out numeric,
  Bank_ID int REFERENCES Tb_Banks, Full_BankName text, Intermediary_Bank_ID int REFERENCES Tb_Banks, IBANCode text, Beneficiary_AccNo text,
  BankMethod int, Value_Date timestamp, BankNote text, GoodInfo text, Shipping_No text, Origin_Country text, Invoice_No text,
  Lock_Status boolean NOT NULL DEFAULT false, Confirm_Status boolean NOT NULL DEFAULT false, Cancel_Status boolean NOT NULL DEFAULT false);
CREATE INDEX ON dbo.Tb_Rem_Storage (Branch_ID, R_Kind);

-- The first account under the parent of a role.
CREATE OR REPLACE FUNCTION dbo.F_Rem_RoleAccount(p_role int) RETURNS int LANGUAGE sql STABLE AS $$
  SELECT a.ID FROM Tb_AccountsChart a JOIN Tb_AccountsDefault d ON a.ParentID = d.Default_Acc_No AND d.Default_Acc_No <> 0
  WHERE d.Default_ID = p_role AND a.Acc_Level = 4 ORDER BY a.Acc_No LIMIT 1
$$;
-- A card for a name typed in place of a chosen customer: its last word is the last name.
CREATE OR REPLACE FUNCTION dbo.F_Rem_Card(p_id int, p_name text, p_address text, p_phone text) RETURNS int LANGUAGE plpgsql AS $$
DECLARE n text := trim(p_name); i int;
BEGIN
  IF COALESCE(p_id, 0) > 0 OR n = '' THEN RETURN NULLIF(p_id, 0); END IF;
  i := length(n) - strpos(reverse(n), ' ') + 1;
  INSERT INTO Tb_CardInfo (F_Name, L_Name, Card_Address, Card_Mob1)
    VALUES (CASE WHEN i > length(n) THEN n ELSE rtrim(left(n, i - 1)) END, CASE WHEN i > length(n) THEN '' ELSE substr(n, i + 1) END, p_address, p_phone)
    RETURNING ID INTO i;
  RETURN i;
END$$;
-- Posts the entry of remittance document p_id of kind p_kind: first its cheque (when p_cheque, of
-- the value p_value), then its lines (account, currency, debit less credit; nil ones left out) at
-- the break-even prices of the branch, and what the prices leave over, in the main currency, to
-- the cutting account (role 13).
CREATE OR REPLACE PROCEDURE dbo.P_Rem_Post(p_kind int, p_id int, p_date timestamp, p_branch int, p_user int, p_note text, p_cheque boolean,
  p_value numeric, check_no text, check_date timestamp, maturity_date timestamp, bank_name text, bank_branch_name text, bank_address text,
  beneficiary_name text, p_accounts int[], p_currencies int[], p_amounts numeric[]) LANGUAGE plpgsql AS $$
DECLARE e int; main int := F_Main_Currency(p_branch); diff numeric;
BEGIN
  DELETE FROM Tb_Checks_Info WHERE Move_ID = p_id;
  IF p_cheque THEN
    INSERT INTO Tb_Checks_Info (Move_ID, Check_No, Check_Value, Check_Date, Maturity_Date, Bank_Name, Bank_Branch_Name, Bank_Address, Beneficiary_Name)
      VALUES (p_id, check_no, p_value, check_date, maturity_date, bank_name, bank_branch_name, bank_address, beneficiary_name);
  END IF;
  e := F_AccEntry_New(p_kind, p_id, p_date, p_branch, p_user, p_note);
  INSERT INTO Tb_AccEntry_Det (Entry_ID, Account_ID, Currency_ID, Debit, Credit, ExchangePrice, Notes)
    SELECT e, l.a, l.c, greatest(l.v, 0), greatest(-l.v, 0),
      COALESCE((SELECT x.Price FROM F_Get_Exchange_Rate(l.c, main, 2, NULL, p_branch, 0, p_user) x), 1), p_note
    FROM unnest(p_accounts, p_currencies, p_amounts) l(a, c, v) WHERE l.v <> 0;
  SELECT round(sum(ExchangeValue), 4) INTO diff FROM Tb_AccEntry_Det WHERE Entry_ID = e;
  IF diff <> 0 THEN
    INSERT INTO Tb_AccEntry_Det (Entry_ID, Account_ID, Currency_ID, Debit, Credit, ExchangePrice, Notes)
      VALUES (e, F_Rem_RoleAccount(13), main, greatest(-diff, 0), greatest(diff, 0), 1, p_note);
  END IF;
END$$;
-- Posts remittance p_id: the receipt account is debited and the sending account credited with their
-- nets, the commission of the remittance and the commissions taken are credited to the first
-- account of role 14, those paid by us debited to role 15.
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Rem_Storage_Post(p_id int, check_no text, check_date timestamp, maturity_date timestamp, bank_name text,
  bank_branch_name text, bank_address text, beneficiary_name text) LANGUAGE plpgsql AS $$
DECLARE r Tb_Rem_Storage; i int; o int;
BEGIN
  SELECT * INTO r FROM Tb_Rem_Storage WHERE ID = p_id;
  i := (SELECT Commision_Type FROM Tb_CommissionsDefined WHERE ID = r.Comm_ID_In);
  o := (SELECT Commision_Type FROM Tb_CommissionsDefined WHERE ID = r.Comm_ID_Out);
  CALL P_Rem_Post(r.R_Kind, p_id, r.R_Date, r.Branch_ID, r.User_ID, r.Notes, r.Type_Move = 1 AND r.Bank_Type = 1, r.Net_Amount_In, check_no,
    check_date, maturity_date, bank_name, bank_branch_name, bank_address, beneficiary_name,
    ARRAY[r.Account_ID_IN, r.Account_ID_Out, F_Rem_RoleAccount(14), F_Rem_RoleAccount(CASE i WHEN 0 THEN 14 ELSE 15 END),
      F_Rem_RoleAccount(CASE o WHEN 0 THEN 14 ELSE 15 END)],
    ARRAY[r.Currency_ID_IN, r.Currency_ID_Out, r.R_Currency_ID, r.Comm_Currency_ID_In, r.Comm_Currency_ID_Out],
    ARRAY[r.Net_Amount_In, -r.Net_Amount_Out, -r.R_Commission_V, CASE i WHEN 0 THEN -1 ELSE 1 END * r.Commission_OF_Amount,
      CASE o WHEN 0 THEN -1 ELSE 1 END * r.Commission_OF_Amount_Out]);
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Rem_Storage_Upd(id int DEFAULT NULL, r_date timestamp DEFAULT NULL, r_method int DEFAULT NULL,
  delivery_option int DEFAULT NULL, optinminute int DEFAULT NULL, r_currency_id int DEFAULT NULL, r_amount numeric DEFAULT NULL,
  r_commission_p numeric DEFAULT NULL, r_commission_v numeric DEFAULT NULL, country_id int DEFAULT NULL, city_id int DEFAULT NULL,
  sender_id int DEFAULT NULL, sender_name text DEFAULT NULL, sender_address text DEFAULT NULL, beneficiary_id int DEFAULT NULL,
  beneficiary_name text DEFAULT NULL, beneficiary_address text DEFAULT NULL, beneficiary_phones text DEFAULT NULL, reason_id int DEFAULT NULL,
  uid_in text DEFAULT NULL, notes text DEFAULT NULL, type_move int DEFAULT NULL, bank_type int DEFAULT NULL, account_id_in int DEFAULT NULL,
  currency_id_in int DEFAULT NULL, currency_method_in int DEFAULT NULL, exchangeprice_in numeric DEFAULT NULL, amount_in numeric DEFAULT NULL,
  comm_id_in int DEFAULT NULL, commission_p_in numeric DEFAULT NULL, commission_of_amount numeric DEFAULT NULL, comm_currency_id_in int DEFAULT NULL,
  comm_method_in int DEFAULT NULL, exchangeprice_in_comm numeric DEFAULT NULL, comm_exch_value_in numeric DEFAULT NULL,
  net_amount_in numeric DEFAULT NULL, check_no text DEFAULT NULL, check_date timestamp DEFAULT NULL, maturity_date timestamp DEFAULT NULL,
  bank_name text DEFAULT NULL, bank_branch_name text DEFAULT NULL, bank_address text DEFAULT NULL, beneficiary_name_check text DEFAULT NULL,
  account_id_out int DEFAULT NULL, agent_id int DEFAULT NULL, currency_id_out int DEFAULT NULL, currency_method_out int DEFAULT NULL,
  exchangeprice_out numeric DEFAULT NULL, amount_out numeric DEFAULT NULL, comm_id_out int DEFAULT NULL, commission_p_out numeric DEFAULT NULL,
  commission_of_amount_out numeric DEFAULT NULL, comm_currency_id_out int DEFAULT NULL, comm_method_out int DEFAULT NULL,
  exchangeprice_out_comm numeric DEFAULT NULL, comm_exch_value_out numeric DEFAULT NULL, net_amount_out numeric DEFAULT NULL,
  bank_id int DEFAULT NULL, full_bankname text DEFAULT NULL, intermediary_bank_id int DEFAULT NULL, ibancode text DEFAULT NULL,
  beneficiary_accno text DEFAULT NULL, bankmethod int DEFAULT NULL, value_date timestamp DEFAULT NULL, banknote text DEFAULT NULL,
  goodinfo text DEFAULT NULL, shipping_no text DEFAULT NULL, origin_country text DEFAULT NULL, invoice_no text DEFAULT NULL,
  userid int DEFAULT NULL, branchid int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  UPDATE Tb_Rem_Storage r SET R_Date = r_date, User_ID = userid, R_Method = COALESCE(r_method, 0), Delivery_option = COALESCE(delivery_option, 0),
    OptInMinute = COALESCE(optinminute, 0), R_Currency_ID = r_currency_id, R_Amount = r_amount, R_Commission_P = COALESCE(r_commission_p, 0),
    R_Commission_V = COALESCE(r_commission_v, 0), Country_ID = NULLIF(country_id, 0), City_ID = NULLIF(city_id, 0),
    Sender_ID = F_Rem_Card(sender_id, sender_name, sender_address, NULL), Sender_Address = sender_address,
    Beneficiary_ID = F_Rem_Card(beneficiary_id, beneficiary_name, beneficiary_address, beneficiary_phones), Beneficiary_Address = beneficiary_address,
    Beneficiary_Phones = beneficiary_phones, Reason_ID = NULLIF(reason_id, 0), UID_In = uid_in, Notes = COALESCE(notes, ''),
    Type_Move = COALESCE(type_move, 0), Bank_Type = COALESCE(bank_type, 0), Account_ID_IN = account_id_in, Currency_ID_IN = currency_id_in,
    Currency_Method_IN = COALESCE(currency_method_in, 0), ExchangePrice_In = COALESCE(NULLIF(exchangeprice_in, 0), 1), Amount_In = amount_in,
    Comm_ID_In = COALESCE(comm_id_in, 0), Commission_P_In = COALESCE(commission_p_in, 0),
    Commission_OF_Amount = CASE WHEN COALESCE(comm_id_in, 0) = 0 THEN 0 ELSE COALESCE(commission_of_amount, 0) END,
    Comm_Currency_ID_In = NULLIF(comm_currency_id_in, 0), Comm_Method_In = COALESCE(comm_method_in, 0),
    ExchangePrice_In_Comm = COALESCE(NULLIF(exchangeprice_in_comm, 0), 1), Comm_Exch_Value_In = COALESCE(comm_exch_value_in, 0),
    Net_Amount_In = net_amount_in, Account_ID_Out = account_id_out, Agent_ID = NULLIF(agent_id, 0), Currency_ID_Out = currency_id_out,
    Currency_Method_Out = COALESCE(currency_method_out, 0), ExchangePrice_Out = COALESCE(NULLIF(exchangeprice_out, 0), 1), Amount_Out = amount_out,
    Comm_ID_Out = COALESCE(comm_id_out, 0), Commission_P_Out = COALESCE(commission_p_out, 0),
    Commission_OF_Amount_Out = CASE WHEN COALESCE(comm_id_out, 0) = 0 THEN 0 ELSE COALESCE(commission_of_amount_out, 0) END,
    Comm_Currency_ID_Out = NULLIF(comm_currency_id_out, 0), Comm_Method_Out = COALESCE(comm_method_out, 0),
    ExchangePrice_Out_Comm = COALESCE(NULLIF(exchangeprice_out_comm, 0), 1), Comm_Exch_Value_Out = COALESCE(comm_exch_value_out, 0),
    Net_Amount_Out = net_amount_out, Bank_ID = NULLIF(bank_id, 0), Full_BankName = full_bankname, Intermediary_Bank_ID = NULLIF(intermediary_bank_id, 0),
    IBANCode = ibancode, Beneficiary_AccNo = beneficiary_accno, BankMethod = bankmethod, Value_Date = value_date, BankNote = banknote,
    GoodInfo = goodinfo, Shipping_No = shipping_no, Origin_Country = origin_country, Invoice_No = invoice_no
  WHERE r.ID = id;
  CALL P_Tb_Rem_Storage_Post(id, check_no, check_date, maturity_date, bank_name, bank_branch_name, bank_address, beneficiary_name_check);
  returnsuccess := true;
END$$;
-- Same parameters as _Upd, and R_Kind: the new remittance takes its numbers, then _Upd writes it.
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Rem_Storage_Ins(INOUT id int DEFAULT NULL, r_kind int DEFAULT NULL, r_date timestamp DEFAULT NULL,
  r_method int DEFAULT NULL, delivery_option int DEFAULT NULL, optinminute int DEFAULT NULL, r_currency_id int DEFAULT NULL,
  r_amount numeric DEFAULT NULL, r_commission_p numeric DEFAULT NULL, r_commission_v numeric DEFAULT NULL, country_id int DEFAULT NULL,
  city_id int DEFAULT NULL, sender_id int DEFAULT NULL, sender_name text DEFAULT NULL, sender_address text DEFAULT NULL,
  beneficiary_id int DEFAULT NULL, beneficiary_name text DEFAULT NULL, beneficiary_address text DEFAULT NULL, beneficiary_phones text DEFAULT NULL,
  reason_id int DEFAULT NULL, uid_in text DEFAULT NULL, notes text DEFAULT NULL, type_move int DEFAULT NULL, bank_type int DEFAULT NULL,
  account_id_in int DEFAULT NULL, currency_id_in int DEFAULT NULL, currency_method_in int DEFAULT NULL, exchangeprice_in numeric DEFAULT NULL,
  amount_in numeric DEFAULT NULL, comm_id_in int DEFAULT NULL, commission_p_in numeric DEFAULT NULL, commission_of_amount numeric DEFAULT NULL,
  comm_currency_id_in int DEFAULT NULL, comm_method_in int DEFAULT NULL, exchangeprice_in_comm numeric DEFAULT NULL,
  comm_exch_value_in numeric DEFAULT NULL, net_amount_in numeric DEFAULT NULL, check_no text DEFAULT NULL, check_date timestamp DEFAULT NULL,
  maturity_date timestamp DEFAULT NULL, bank_name text DEFAULT NULL, bank_branch_name text DEFAULT NULL, bank_address text DEFAULT NULL,
  beneficiary_name_check text DEFAULT NULL, account_id_out int DEFAULT NULL, agent_id int DEFAULT NULL, currency_id_out int DEFAULT NULL,
  currency_method_out int DEFAULT NULL, exchangeprice_out numeric DEFAULT NULL, amount_out numeric DEFAULT NULL, comm_id_out int DEFAULT NULL,
  commission_p_out numeric DEFAULT NULL, commission_of_amount_out numeric DEFAULT NULL, comm_currency_id_out int DEFAULT NULL,
  comm_method_out int DEFAULT NULL, exchangeprice_out_comm numeric DEFAULT NULL, comm_exch_value_out numeric DEFAULT NULL,
  net_amount_out numeric DEFAULT NULL, bank_id int DEFAULT NULL, full_bankname text DEFAULT NULL, intermediary_bank_id int DEFAULT NULL,
  ibancode text DEFAULT NULL, beneficiary_accno text DEFAULT NULL, bankmethod int DEFAULT NULL, value_date timestamp DEFAULT NULL,
  banknote text DEFAULT NULL, goodinfo text DEFAULT NULL, shipping_no text DEFAULT NULL, origin_country text DEFAULT NULL,
  invoice_no text DEFAULT NULL, userid int DEFAULT NULL, branchid int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  INSERT INTO Tb_Rem_Storage (R_Kind, R_No, R_UID, R_Date, Branch_ID)
    VALUES (r_kind, COALESCE((SELECT max(s.R_No) FROM Tb_Rem_Storage s WHERE s.Branch_ID = branchid AND s.R_Kind = r_kind), 0) + 1,
      COALESCE((SELECT max(s.R_UID) FROM Tb_Rem_Storage s WHERE s.Branch_ID = branchid), branchid * 1000000::bigint) + 1, r_date, branchid)
    RETURNING Tb_Rem_Storage.ID INTO id;
  CALL P_Tb_Rem_Storage_Upd(id, r_date, r_method, delivery_option, optinminute, r_currency_id, r_amount, r_commission_p, r_commission_v,
    country_id, city_id, sender_id, sender_name, sender_address, beneficiary_id, beneficiary_name, beneficiary_address, beneficiary_phones,
    reason_id, uid_in, notes, type_move, bank_type, account_id_in, currency_id_in, currency_method_in, exchangeprice_in, amount_in, comm_id_in,
    commission_p_in, commission_of_amount, comm_currency_id_in, comm_method_in, exchangeprice_in_comm, comm_exch_value_in, net_amount_in,
    check_no, check_date, maturity_date, bank_name, bank_branch_name, bank_address, beneficiary_name_check, account_id_out, agent_id,
    currency_id_out, currency_method_out, exchangeprice_out, amount_out, comm_id_out, commission_p_out, commission_of_amount_out,
    comm_currency_id_out, comm_method_out, exchangeprice_out_comm, comm_exch_value_out, net_amount_out, bank_id, full_bankname,
    intermediary_bank_id, ibancode, beneficiary_accno, bankmethod, value_date, banknote, goodinfo, shipping_no, origin_country, invoice_no,
    userid, branchid, returnsuccess);
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Rem_Storage_Del(id int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  DELETE FROM Tb_AccEntry WHERE KindEntry IN (71, 74) AND MoveID = p_tb_rem_storage_del.id;
  DELETE FROM Tb_Checks_Info WHERE Move_ID = p_tb_rem_storage_del.id;
  DELETE FROM Tb_Rem_Storage WHERE ID = p_tb_rem_storage_del.id;
  SELECT true
$$;
CREATE OR REPLACE FUNCTION dbo.F_Rem_Storage_Cancel() RETURNS trigger LANGUAGE plpgsql AS $$
BEGIN
  UPDATE Tb_AccEntry SET Cancel_Status = NEW.Cancel_Status WHERE KindEntry = NEW.R_Kind AND MoveID = NEW.ID;
  RETURN NEW;
END$$;
CREATE TRIGGER Tr_Rem_Storage_Cancel AFTER UPDATE OF Cancel_Status ON dbo.Tb_Rem_Storage FOR EACH ROW EXECUTE FUNCTION F_Rem_Storage_Cancel();

-- The remittances for the receipt report, with the names of what they refer to.
CREATE OR REPLACE VIEW dbo.Viw_Rem_Storage AS
  SELECT s.ID, s.R_Kind, s.R_UID, s.R_No, s.R_Date, s.R_Method, s.R_Amount, rc.currency_name AS R_currency_name, s.R_Commission_V,
    co.Country_name AS country_name, s.Delivery_option, s.OptInMinute, b.Branch_Name, s.Notes,
    sn.F_Name AS F_Name_S, sn.FatherName AS FatherName_S, sn.L_Name AS L_Name_S, s.Sender_Address,
    bn.F_Name AS F_Name_B, bn.FatherName AS FatherName_B, bn.L_Name AS L_Name_B, s.Beneficiary_Address, s.Beneficiary_Phones,
    NULL::text AS RelationShip, re.Reason_Desc, NULL::text AS F_Name_By, NULL::text AS FatherName_By, NULL::text AS L_Name_By,
    s.Amount_In, ic.currency_name AS In_currency_name, s.Currency_Method_IN, s.ExchangePrice_In, icd.CommisionDesc AS In_CommisionDesc,
    s.Comm_Exch_Value_In, icc.currency_name AS In_Comm_currency_name, s.ExchangePrice_In_Comm, s.Net_Amount_In,
    ia.Acc_No AS In_Acc_No, ia.Acc_Serial_No AS In_Acc_Serial_No, ia.Acc_Name AS In_Acc_Name,
    s.Amount_Out, oc.currency_name AS Out_currency_name, s.Currency_Method_Out, s.ExchangePrice_Out, ocd.CommisionDesc AS Out_CommisionDesc,
    s.Comm_Exch_Value_Out, occ.currency_name AS Out_Comm_currency_name, s.ExchangePrice_Out_Comm,
    oa.Acc_No AS Out_Acc_No, oa.Acc_Serial_No AS Out_Acc_Serial_No, oa.Acc_Name AS Out_Acc_Name, s.Net_Amount_Out,
    s.Bank_Type, ch.Check_No, ch.Maturity_Date, ch.Bank_Name, ch.Bank_Branch_Name, ch.Bank_Address,
    ag.Agent_Name, ag.Agent_Address, ag.Agent_Phones, s.Type_Move, s.Beneficiary_AccNo, s.IBANCode, s.Full_BankName, s.GoodInfo,
    s.Origin_Country, s.Invoice_No, s.Shipping_No, s.BankMethod, bk.Code_Type, bk.Code_No, s.BankNote
  FROM Tb_Rem_Storage s JOIN Tb_Branches b ON b.ID = s.Branch_ID LEFT JOIN Tb_Currencies rc ON rc.ID = s.R_Currency_ID
    LEFT JOIN Tb_Countries co ON co.ID = s.Country_ID LEFT JOIN Tb_CardInfo sn ON sn.ID = s.Sender_ID LEFT JOIN Tb_CardInfo bn ON bn.ID = s.Beneficiary_ID
    LEFT JOIN Tb_ExcReasons re ON re.ID = s.Reason_ID LEFT JOIN Tb_Currencies ic ON ic.ID = s.Currency_ID_IN
    LEFT JOIN Tb_CommissionsDefined icd ON icd.ID = s.Comm_ID_In LEFT JOIN Tb_Currencies icc ON icc.ID = s.Comm_Currency_ID_In
    LEFT JOIN Tb_AccountsChart ia ON ia.ID = s.Account_ID_IN LEFT JOIN Tb_Currencies oc ON oc.ID = s.Currency_ID_Out
    LEFT JOIN Tb_CommissionsDefined ocd ON ocd.ID = s.Comm_ID_Out LEFT JOIN Tb_Currencies occ ON occ.ID = s.Comm_Currency_ID_Out
    LEFT JOIN Tb_AccountsChart oa ON oa.ID = s.Account_ID_Out LEFT JOIN Tb_Checks_Info ch ON ch.Move_ID = s.ID
    LEFT JOIN Tb_Agents ag ON ag.ID = s.Agent_ID LEFT JOIN Tb_Banks bk ON bk.ID = s.Bank_ID;
-- The remittances as documents (see Reports.sql): confirmed once approved; a cancelled one has no entry to look for.
CREATE OR REPLACE VIEW dbo.Viw_Documents_Remittances AS
  SELECT R_Kind AS KindEntry, ID, R_Date AS DateEntry, R_No AS No_move, Branch_ID, Confirm_Status, Notes, R_UID::text AS R_UID
  FROM Tb_Rem_Storage WHERE NOT Cancel_Status;
