-- Remittances, paying side. A remittance sent to the account of the remittances our branches pay
-- (role 24) is ready to pay: what it owes its beneficiary, R_Amount - R_Commission_V in its own
-- currency, is settled in part or in full by payments (Tb_Rem_Paid, P_Kind 76 paid at the counter,
-- 77 deposited into an account, 78 redirected to another agent or beneficiary). A payment settles
-- Amount_Owed; that amount in Paid_Currency_ID at ExchangePrice_Out (Currency_Method_Out: 0
-- multiply, 1 divide) is Amount_Paid, and with the commission Commission_Of_Amount_out (Comm_ID of
-- Tb_CommissionsDefined: Commision_Type 0 taken by us, deducted; 1 paid by us, added) the receiver
-- gets Total_Paid_Amount from Paid_Account_ID. Its entry debits the account the remittance was sent
-- to with the same share of what was put there, credits the paid account, the commission to role
-- 14 (or debits it to role 15), and what the prices leave over to the cutting account (role 13).
-- Receiver_ID is who takes it (on a redirect, the new beneficiary). Ids come from Seq_Move (a
-- payment may be a cheque); Paid_No counts per branch and kind.
CREATE TABLE dbo.Tb_Rem_Paid (ID int PRIMARY KEY DEFAULT nextval('Seq_Move'), P_Kind int NOT NULL, Paid_No int NOT NULL, Paid_Date timestamp NOT NULL,
  Branch_ID int NOT NULL REFERENCES Tb_Branches, User_ID int, Rem_ID int NOT NULL REFERENCES Tb_Rem_Storage DEFERRABLE INITIALLY DEFERRED,
  Receiver_ID int REFERENCES Tb_CardInfo, Receiver_Phones text, Receiver_Address text, RelationShip text, Beneficiary_ID int REFERENCES Tb_CardInfo,
  Beneficiary_Phones text, Beneficiary_Address text, Reason_ID int, Notes text NOT NULL DEFAULT '', Type_Move int NOT NULL DEFAULT 0,
  Bank_Type int NOT NULL DEFAULT 0, Paid_Account_ID int NOT NULL REFERENCES Tb_AccountsChart, Agent_ID int REFERENCES Tb_Agents,
  Paid_Currency_ID int NOT NULL REFERENCES Tb_Currencies, Currency_Method_Out int NOT NULL DEFAULT 0, ExchangePrice_Out numeric NOT NULL DEFAULT 1,
  Amount_Owed numeric NOT NULL, Amount_Paid numeric NOT NULL, Comm_ID int NOT NULL DEFAULT 0, Commission_P numeric NOT NULL DEFAULT 0,
  Commission_Of_Amount_out numeric NOT NULL DEFAULT 0, Total_Paid_Amount numeric NOT NULL, Lock_Status boolean NOT NULL DEFAULT false,
  Confirm_Status boolean NOT NULL DEFAULT false);
CREATE INDEX ON dbo.Tb_Rem_Paid (Rem_ID);

-- Posts payment p_id (see P_Rem_Post); refused when the remittance is cancelled or its payments come
-- to more than it owes.
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Rem_Paid_Post(p_id int, check_no text, check_date timestamp, maturity_date timestamp, bank_name text,
  bank_branch_name text, bank_address text, beneficiary_name text) LANGUAGE plpgsql AS $$
DECLARE p Tb_Rem_Paid; r Tb_Rem_Storage; t int;
BEGIN
  SELECT * INTO p FROM Tb_Rem_Paid WHERE ID = p_id;
  SELECT * INTO r FROM Tb_Rem_Storage WHERE ID = p.Rem_ID;
  IF r.Cancel_Status OR p.Amount_Owed <= 0 OR (SELECT sum(Amount_Owed) FROM Tb_Rem_Paid WHERE Rem_ID = r.ID) > r.R_Amount - r.R_Commission_V THEN
    RAISE EXCEPTION 'remittance % owes less than its payments', r.R_UID;
  END IF;
  t := (SELECT Commision_Type FROM Tb_CommissionsDefined WHERE ID = p.Comm_ID);
  CALL P_Rem_Post(p.P_Kind, p_id, p.Paid_Date, p.Branch_ID, p.User_ID, p.Notes, p.Type_Move = 1 AND p.Bank_Type = 1, p.Total_Paid_Amount, check_no,
    check_date, maturity_date, bank_name, bank_branch_name, bank_address, beneficiary_name,
    ARRAY[r.Account_ID_Out, p.Paid_Account_ID, F_Rem_RoleAccount(CASE t WHEN 0 THEN 14 ELSE 15 END)],
    ARRAY[r.Currency_ID_Out, p.Paid_Currency_ID, p.Paid_Currency_ID],
    ARRAY[r.Net_Amount_Out * p.Amount_Owed / (r.R_Amount - r.R_Commission_V), -p.Total_Paid_Amount,
      CASE t WHEN 0 THEN -1 ELSE 1 END * p.Commission_Of_Amount_out]);
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Rem_Paid_Upd(id int DEFAULT NULL, paid_date timestamp DEFAULT NULL, rem_id int DEFAULT NULL,
  receiver_id int DEFAULT NULL, receiver_name text DEFAULT NULL, receiver_phones text DEFAULT NULL, receiver_address text DEFAULT NULL,
  relationship text DEFAULT NULL, beneficiary_id int DEFAULT NULL, beneficiary_phones text DEFAULT NULL, beneficiary_address text DEFAULT NULL,
  reason_id int DEFAULT NULL, notes text DEFAULT NULL, type_move int DEFAULT NULL, bank_type int DEFAULT NULL, paid_account_id int DEFAULT NULL,
  agent_id int DEFAULT NULL, paid_currency_id int DEFAULT NULL, currency_method_out int DEFAULT NULL, exchangeprice_out numeric DEFAULT NULL,
  amount_owed numeric DEFAULT NULL, amount_paid numeric DEFAULT NULL, comm_id int DEFAULT NULL, commission_p numeric DEFAULT NULL,
  commission_of_amount_out numeric DEFAULT NULL, total_paid_amount numeric DEFAULT NULL, check_no text DEFAULT NULL,
  check_date timestamp DEFAULT NULL, maturity_date timestamp DEFAULT NULL, bank_name text DEFAULT NULL, bank_branch_name text DEFAULT NULL,
  bank_address text DEFAULT NULL, beneficiary_name_check text DEFAULT NULL, userid int DEFAULT NULL, branchid int DEFAULT NULL,
  INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  UPDATE Tb_Rem_Paid p SET Paid_Date = paid_date, User_ID = userid, Rem_ID = rem_id,
    Receiver_ID = F_Rem_Card(receiver_id, COALESCE(receiver_name, ''), receiver_address, receiver_phones), Receiver_Phones = receiver_phones,
    Receiver_Address = receiver_address, RelationShip = relationship, Beneficiary_ID = NULLIF(beneficiary_id, 0),
    Beneficiary_Phones = beneficiary_phones, Beneficiary_Address = beneficiary_address, Reason_ID = NULLIF(reason_id, 0), Notes = COALESCE(notes, ''),
    Type_Move = COALESCE(type_move, 0), Bank_Type = COALESCE(bank_type, 0), Paid_Account_ID = paid_account_id, Agent_ID = NULLIF(agent_id, 0),
    Paid_Currency_ID = paid_currency_id, Currency_Method_Out = COALESCE(currency_method_out, 0),
    ExchangePrice_Out = COALESCE(NULLIF(exchangeprice_out, 0), 1), Amount_Owed = amount_owed, Amount_Paid = amount_paid,
    Comm_ID = COALESCE(comm_id, 0), Commission_P = COALESCE(commission_p, 0),
    Commission_Of_Amount_out = CASE WHEN COALESCE(comm_id, 0) = 0 THEN 0 ELSE COALESCE(commission_of_amount_out, 0) END,
    Total_Paid_Amount = total_paid_amount
  WHERE p.ID = id;
  CALL P_Tb_Rem_Paid_Post(id, check_no, check_date, maturity_date, bank_name, bank_branch_name, bank_address, beneficiary_name_check);
  returnsuccess := true;
END$$;
-- Same parameters as _Upd, and P_Kind: the new payment takes its number, then _Upd writes it.
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Rem_Paid_Ins(INOUT id int DEFAULT NULL, p_kind int DEFAULT NULL, paid_date timestamp DEFAULT NULL,
  rem_id int DEFAULT NULL, receiver_id int DEFAULT NULL, receiver_name text DEFAULT NULL, receiver_phones text DEFAULT NULL,
  receiver_address text DEFAULT NULL, relationship text DEFAULT NULL, beneficiary_id int DEFAULT NULL, beneficiary_phones text DEFAULT NULL,
  beneficiary_address text DEFAULT NULL, reason_id int DEFAULT NULL, notes text DEFAULT NULL, type_move int DEFAULT NULL,
  bank_type int DEFAULT NULL, paid_account_id int DEFAULT NULL, agent_id int DEFAULT NULL, paid_currency_id int DEFAULT NULL,
  currency_method_out int DEFAULT NULL, exchangeprice_out numeric DEFAULT NULL, amount_owed numeric DEFAULT NULL,
  amount_paid numeric DEFAULT NULL, comm_id int DEFAULT NULL, commission_p numeric DEFAULT NULL, commission_of_amount_out numeric DEFAULT NULL,
  total_paid_amount numeric DEFAULT NULL, check_no text DEFAULT NULL, check_date timestamp DEFAULT NULL, maturity_date timestamp DEFAULT NULL,
  bank_name text DEFAULT NULL, bank_branch_name text DEFAULT NULL, bank_address text DEFAULT NULL, beneficiary_name_check text DEFAULT NULL,
  userid int DEFAULT NULL, branchid int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
BEGIN
  INSERT INTO Tb_Rem_Paid (P_Kind, Paid_No, Paid_Date, Branch_ID, Rem_ID, Paid_Account_ID, Paid_Currency_ID, Amount_Owed, Amount_Paid, Total_Paid_Amount)
    VALUES (p_kind, COALESCE((SELECT max(p.Paid_No) FROM Tb_Rem_Paid p WHERE p.Branch_ID = branchid AND p.P_Kind = p_kind), 0) + 1, paid_date,
      branchid, rem_id, paid_account_id, paid_currency_id, 0, 0, 0)
    RETURNING Tb_Rem_Paid.ID INTO id;
  CALL P_Tb_Rem_Paid_Upd(id, paid_date, rem_id, receiver_id, receiver_name, receiver_phones, receiver_address, relationship, beneficiary_id,
    beneficiary_phones, beneficiary_address, reason_id, notes, type_move, bank_type, paid_account_id, agent_id, paid_currency_id,
    currency_method_out, exchangeprice_out, amount_owed, amount_paid, comm_id, commission_p, commission_of_amount_out, total_paid_amount,
    check_no, check_date, maturity_date, bank_name, bank_branch_name, bank_address, beneficiary_name_check, userid, branchid, returnsuccess);
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Rem_Paid_Del(id int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  DELETE FROM Tb_AccEntry WHERE KindEntry IN (76, 77, 78) AND MoveID = p_tb_rem_paid_del.id;
  DELETE FROM Tb_Checks_Info WHERE Move_ID = p_tb_rem_paid_del.id;
  DELETE FROM Tb_Rem_Paid WHERE ID = p_tb_rem_paid_del.id;
  SELECT true
$$;

-- The remittances our branches pay, with what they owe (Total_NoneDelivery, in the currency they
-- are paid out in, their own), what was paid and what is left (DeserveAmount); Remitt_Status 0
-- nothing paid, 1 paid in part, 2 paid. Account_ID_IN is the account the remittance was received in.
CREATE OR REPLACE VIEW dbo.Viw_Rem_ReadyToPay AS
  SELECT s.ID, s.R_UID, s.R_Date, s.Branch_ID, b.Branch_Name, s.Account_ID_IN, ia.Acc_No AS In_Acc_No, ia.Acc_Name AS In_Acc_Name,
    s.Sender_ID, trim(sn.F_Name || ' ' || sn.L_Name) AS SenderName, s.Beneficiary_ID, trim(bn.F_Name || ' ' || bn.L_Name) AS BeneficiaryName,
    s.Beneficiary_Address, s.Beneficiary_Phones, s.R_Currency_ID AS Currency_ID_Out, rc.currency_name AS Out_currency_name,
    rc.currency_name AS R_currency_name, s.R_Amount, s.R_Commission_V, s.R_Amount - s.R_Commission_V AS Total_NoneDelivery,
    COALESCE(p.Paid, 0) AS Total_Paid, s.R_Amount - s.R_Commission_V - COALESCE(p.Paid, 0) AS DeserveAmount,
    CASE WHEN p.Paid IS NULL THEN 0 WHEN p.Paid < s.R_Amount - s.R_Commission_V THEN 1 ELSE 2 END AS Remitt_Status,
    COALESCE(s.Agent_ID, 0) AS Agent_ID, COALESCE(ag.Agent_Name, oa.Acc_Name) AS Agent_Name
  FROM Tb_Rem_Storage s JOIN Tb_Branches b ON b.ID = s.Branch_ID JOIN Tb_Currencies rc ON rc.ID = s.R_Currency_ID
    JOIN Tb_AccountsChart oa ON oa.ID = s.Account_ID_Out JOIN Tb_AccountsDefault d ON d.Default_ID = 24 AND d.Default_Acc_No = oa.ParentID
    LEFT JOIN Tb_AccountsChart ia ON ia.ID = s.Account_ID_IN LEFT JOIN Tb_CardInfo sn ON sn.ID = s.Sender_ID
    LEFT JOIN Tb_CardInfo bn ON bn.ID = s.Beneficiary_ID LEFT JOIN Tb_Agents ag ON ag.ID = s.Agent_ID
    LEFT JOIN (SELECT Rem_ID, sum(Amount_Owed) AS Paid FROM Tb_Rem_Paid GROUP BY Rem_ID) p ON p.Rem_ID = s.ID
  WHERE NOT s.Cancel_Status;
-- The payments with the remittance and the names they refer to, for the payments list and the receipt.
CREATE OR REPLACE VIEW dbo.Viw_Rem_Paid AS
  SELECT p.ID, p.P_Kind, o.Operate_Title, p.Paid_No, p.Paid_Date, p.Branch_ID, b.Branch_Name, p.Notes, s.R_UID, s.R_Amount,
    rc.currency_name AS R_currency_name, sn.F_Name AS F_Name_S, sn.FatherName AS FatherName_S, sn.L_Name AS L_Name_S, s.Sender_Address,
    bn.F_Name AS F_Name_B, bn.FatherName AS FatherName_B, bn.L_Name AS L_Name_B, p.Beneficiary_Address, p.Beneficiary_Phones,
    rv.F_Name AS F_Name_By, rv.FatherName AS FatherName_By, rv.L_Name AS L_Name_By, p.RelationShip, re.Reason_Desc, p.Amount_Owed,
    p.Paid_Currency_ID, pc.currency_name AS Paid_currency_name, p.Currency_Method_Out, p.ExchangePrice_Out, p.Amount_Paid,
    p.Comm_ID AS Commission_method_out, cd.CommisionDesc, p.Commission_Of_Amount_out, p.Total_Paid_Amount, p.Paid_Account_ID, a.Acc_No,
    a.Acc_Name, ag.Agent_Name, p.Type_Move, p.Bank_Type, ch.Check_No, ch.Maturity_Date, ch.Bank_Name, ch.Bank_Branch_Name, ch.Bank_Address,
    u.Login_Name
  FROM Tb_Rem_Paid p JOIN Tb_Rem_Storage s ON s.ID = p.Rem_ID JOIN Tb_Branches b ON b.ID = p.Branch_ID
    LEFT JOIN Tb_Operations_Acc o ON o.Operate_No = p.P_Kind LEFT JOIN Tb_Currencies rc ON rc.ID = s.R_Currency_ID
    LEFT JOIN Tb_CardInfo sn ON sn.ID = s.Sender_ID LEFT JOIN Tb_CardInfo bn ON bn.ID = p.Beneficiary_ID LEFT JOIN Tb_CardInfo rv ON rv.ID = p.Receiver_ID
    LEFT JOIN Tb_ExcReasons re ON re.ID = p.Reason_ID LEFT JOIN Tb_Currencies pc ON pc.ID = p.Paid_Currency_ID
    LEFT JOIN Tb_CommissionsDefined cd ON cd.ID = p.Comm_ID LEFT JOIN Tb_AccountsChart a ON a.ID = p.Paid_Account_ID
    LEFT JOIN Tb_Agents ag ON ag.ID = p.Agent_ID LEFT JOIN Tb_Checks_Info ch ON ch.Move_ID = p.ID LEFT JOIN Tb_Users u ON u.ID = p.User_ID;
-- The payments as documents (see Reports.sql), with the general number of the remittance paid; a
-- redirect needs no confirmation.
CREATE OR REPLACE VIEW dbo.Viw_Documents_RemittancesPaid AS
  SELECT P_Kind AS KindEntry, ID, Paid_Date AS DateEntry, Paid_No AS No_move, Branch_ID, Confirm_Status OR P_Kind = 78 AS Confirm_Status, Notes,
    (SELECT s.R_UID::text FROM Tb_Rem_Storage s WHERE s.ID = Rem_ID) AS R_UID
  FROM Tb_Rem_Paid;

-- What is still to pay per currency, then per agent and currency, of the remittances of the branch
-- (0: of every branch the user may see them in).
CREATE OR REPLACE PROCEDURE dbo.P_Generate_RemittNoneDev_Total(branch_id int DEFAULT NULL, user_id int DEFAULT NULL,
  INOUT r1 refcursor DEFAULT NULL, INOUT r2 refcursor DEFAULT NULL) LANGUAGE plpgsql AS $$
DECLARE br int := COALESCE(branch_id, 0); usr int := user_id;
BEGIN
  DROP TABLE IF EXISTS t_undelivered;
  CREATE TEMP TABLE t_undelivered ON COMMIT DROP AS SELECT r.* FROM Viw_Rem_ReadyToPay r
    WHERE r.DeserveAmount > 0 AND r.Branch_ID IN (SELECT u.Branch_ID FROM F_LoadUser_Branches(usr, 1005) u WHERE br = 0 OR u.Branch_ID = br);
  OPEN r1 FOR SELECT Currency_ID_Out AS Currency_ID, Out_currency_name AS currency_name, count(*)::int AS CountRemit,
      sum(Total_NoneDelivery) AS ExTotal_NoneDelivery, sum(Total_Paid) AS ExTotal_Paid, sum(DeserveAmount) AS ExDeserveAmount
    FROM t_undelivered GROUP BY 1, 2 ORDER BY 1;
  OPEN r2 FOR SELECT Agent_ID, Agent_Name, Currency_ID_Out AS Currency_ID, count(*)::int AS CountRemit, sum(Total_NoneDelivery) AS Total_NoneDelivery,
      sum(Total_Paid) AS Total_Paid, sum(DeserveAmount) AS DeserveAmount
    FROM t_undelivered GROUP BY 1, 2, 3 ORDER BY 3, 2;
END$$;
