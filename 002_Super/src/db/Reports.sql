-- Accounting reports: trial balance, final accounts, funds, documents without entry.

-- The lines of the entries that are not cancelled; Factor turns an amount of the line into the main
-- currency of the entry's branch at the price of the line.
CREATE OR REPLACE VIEW dbo.Viw_AccLines AS
  SELECT e.ID AS Entry_ID, e.KindEntry, e.DateEntry, e.Branch_ID, d.Account_ID, d.Currency_ID, d.Debit, d.Credit, d.CostCenter_ID,
    COALESCE(d.ExchangeValue / NULLIF(d.Debit - d.Credit, 0), 1) AS Factor
  FROM Tb_AccEntry_Det d JOIN Tb_AccEntry e ON e.ID = d.Entry_ID WHERE NOT e.Cancel_Status;
-- Every account with its ancestors from the root (Path, itself last) and its final account.
CREATE OR REPLACE VIEW dbo.Viw_AccountsTree AS
  WITH RECURSIVE t AS (SELECT ID, ARRAY[ID] AS Path, FinalAccount_ID FROM Tb_AccountsChart WHERE ParentID = 0
    UNION ALL SELECT a.ID, t.Path || a.ID, COALESCE(a.FinalAccount_ID, t.FinalAccount_ID) FROM Tb_AccountsChart a JOIN t ON a.ParentID = t.ID)
  SELECT ID, Path, FinalAccount_ID FROM t;

-- An amount of one currency in another at the current price of the kind (0 purchase, 1 sale, 2
-- break-even); unchanged when the price is missing.
CREATE OR REPLACE FUNCTION dbo.F_Exchange(p_amount numeric, p_from int, p_to int, p_kind int, p_branch int) RETURNS numeric LANGUAGE sql STABLE AS $$
  SELECT p_amount * COALESCE((SELECT CASE r.Method WHEN 1 THEN 1 / r.Price ELSE r.Price END
    FROM F_Get_Exchange_Rate(p_from, p_to, p_kind, NULL, p_branch, 0, 0) r), 1)::numeric
$$;

-- The entries of the branch (0: the user's branches with the trial balance right), of the listed
-- currencies and operation kinds, up to DateTo and from DateFrom when OptionDate is 1, of the cost
-- center when one is given. Each account is summed into its ancestor at Level (0 itself): one row
-- per account in the adjusting currency (the one currency listed, or else the main currency,
-- reached at the current price of ExchRate_Type or, without ValuationByCurrentRate, at the prices of
-- the lines), and with more than one currency a second set of one row per account and currency in
-- that currency. Account_IDS (a text such as 5, 9) and Account_city keep the accounts named and
-- those of that city; ShowBalancedAcc 0 leaves out the currencies where an account is balanced.
-- The outputs are the totals of the account rows.
CREATE OR REPLACE PROCEDURE dbo.P_Generate_AccTrailBalance(datefrom timestamp DEFAULT NULL, dateto timestamp DEFAULT NULL, optiondate int DEFAULT NULL,
  branch_id int DEFAULT NULL, currency_id json DEFAULT NULL, exchrate_type int DEFAULT NULL, costcenter_id int DEFAULT NULL,
  showbalancedacc int DEFAULT NULL, user_id int DEFAULT NULL, userbranch_id int DEFAULT NULL, operate_no json DEFAULT NULL, level int DEFAULT NULL,
  account_ids text DEFAULT NULL, account_city text DEFAULT NULL, valuationbycurrentrate int DEFAULT NULL, INOUT total_debt numeric DEFAULT NULL,
  INOUT total_credit numeric DEFAULT NULL, INOUT debtbalance numeric DEFAULT NULL, INOUT creditbalance numeric DEFAULT NULL,
  INOUT r1 refcursor DEFAULT NULL, INOUT r2 refcursor DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_column
DECLARE cur int[] := ARRAY(SELECT x.id FROM json_to_recordset(currency_id) x(id int));
  kinds int[] := ARRAY(SELECT x.id FROM json_to_recordset(operate_no) x(id int));
  accs int[] := ARRAY(SELECT trim(a)::int FROM unnest(string_to_array(NULLIF(trim(account_ids), ''), ',')) a);
  br int := COALESCE(branch_id, 0); usr int := user_id; lvl int := COALESCE(level, 0); cc int := COALESCE(costcenter_id, 0);
  kind int := COALESCE(exchrate_type, 0); val int := COALESCE(valuationbycurrentrate, 0); v_city text := COALESCE(trim(account_city), '');
  dfrom date := CASE WHEN optiondate = 1 THEN datefrom::date END; dto date := dateto::date; adj int;
BEGIN
  adj := CASE WHEN cardinality(cur) = 1 THEN cur[1] ELSE F_Main_Currency(CASE WHEN br <> 0 THEN br ELSE userbranch_id END) END;
  DROP TABLE IF EXISTS t_trail;
  CREATE TEMP TABLE t_trail ON COMMIT DROP AS
    WITH g AS (SELECT COALESCE(p.Path[lvl], l.Account_ID) AS m, l.Currency_ID AS c, l.Branch_ID AS b, sum(l.Debit) AS dr, sum(l.Credit) AS cr,
        sum(l.Debit * l.Factor) AS mdr, sum(l.Credit * l.Factor) AS mcr
      FROM Viw_AccLines l JOIN Viw_AccountsTree p ON p.ID = l.Account_ID
      WHERE l.Currency_ID = ANY(cur) AND l.KindEntry = ANY(kinds) AND l.DateEntry::date <= dto AND (dfrom IS NULL OR l.DateEntry::date >= dfrom)
        AND (cc = 0 OR l.CostCenter_ID = cc)
        AND CASE WHEN br <> 0 THEN l.Branch_ID = br ELSE l.Branch_ID IN (SELECT f.Branch_ID FROM F_LoadUser_Branches(usr, 1001) f) END
      GROUP BY 1, 2, 3)
    SELECT g.m AS Account_ID, g.c AS Currency_ID, sum(g.dr) AS dr, sum(g.cr) AS cr, min(g.b) AS bmin, max(g.b) AS bmax,
      sum(CASE WHEN g.c = adj THEN g.dr WHEN val = 1 THEN F_Exchange(g.dr, g.c, adj, kind, g.b) ELSE F_Exchange(g.mdr, F_Main_Currency(g.b), adj, kind, g.b) END) AS adr,
      sum(CASE WHEN g.c = adj THEN g.cr WHEN val = 1 THEN F_Exchange(g.cr, g.c, adj, kind, g.b) ELSE F_Exchange(g.mcr, F_Main_Currency(g.b), adj, kind, g.b) END) AS acr
    FROM g JOIN Tb_AccountsChart a ON a.ID = g.m
    WHERE (cardinality(accs) = 0 OR g.m = ANY(accs)) AND (v_city = '' OR a.City ILIKE '%' || v_city || '%')
    GROUP BY g.m, g.c HAVING COALESCE(showbalancedacc, 0) <> 0 OR sum(g.dr) <> sum(g.cr);
  DROP TABLE IF EXISTS t_trail_acc;
  CREATE TEMP TABLE t_trail_acc ON COMMIT DROP AS
    SELECT t.Account_ID, a.Acc_No, a.Acc_Name, adj AS CurrencyIdAdjust, c.currency_name AS CurrencyNameAdjust, round(sum(t.adr), 4) AS Total_Debt,
      round(sum(t.acr), 4) AS Total_Credit, greatest(round(sum(t.adr - t.acr), 4), 0) AS DebtBalance, greatest(round(sum(t.acr - t.adr), 4), 0) AS CreditBalance,
      a.Mobile, CASE WHEN min(t.bmin) = max(t.bmax) THEN min(t.bmin) END AS Acc_Branch_ID
    FROM t_trail t JOIN Tb_AccountsChart a ON a.ID = t.Account_ID JOIN Tb_Currencies c ON c.ID = adj
    GROUP BY t.Account_ID, a.Acc_No, a.Acc_Name, c.currency_name, a.Mobile;
  SELECT COALESCE(sum(t.Total_Debt), 0), COALESCE(sum(t.Total_Credit), 0), COALESCE(sum(t.DebtBalance), 0), COALESCE(sum(t.CreditBalance), 0)
    INTO total_debt, total_credit, debtbalance, creditbalance FROM t_trail_acc t;
  OPEN r1 FOR SELECT t.*, b.Branch_Name FROM t_trail_acc t LEFT JOIN Tb_Branches b ON b.ID = t.Acc_Branch_ID ORDER BY t.Acc_No;
  IF cardinality(cur) > 1 THEN
    OPEN r2 FOR SELECT t.Account_ID, t.Currency_ID, c.currency_name, t.dr AS Total_Debt, t.cr AS Total_Credit, greatest(t.dr - t.cr, 0) AS DebtBalance,
        greatest(t.cr - t.dr, 0) AS CreditBalance, a.Mobile
      FROM t_trail t JOIN Tb_AccountsChart a ON a.ID = t.Account_ID JOIN Tb_Currencies c ON c.ID = t.Currency_ID ORDER BY a.Acc_No, t.Currency_ID;
  END IF;
END$$;

-- Balances are credit minus debit here and in the funds: below zero a debit balance.
-- The final account's side: the parents of the accounts that go into it, each with its balance in
-- the currency (reached as in the trial balance), and the final accounts whose result goes into it,
-- each with that result; the closing stock (GoodsLast) is a credit of the first final accounts and
-- a debit, on the inventory account, of the last. Type_Acc 1 is the debit side. The second set: the
-- accounts under those parents per currency, balances in that currency.
CREATE OR REPLACE PROCEDURE dbo.P_Generate_AccFinalAccounts(finalaccount_id int DEFAULT NULL, datefrom timestamp DEFAULT NULL, dateto timestamp DEFAULT NULL,
  optiondate int DEFAULT NULL, branch_id int DEFAULT NULL, currency_id int DEFAULT NULL, exchrate_type int DEFAULT NULL, user_id int DEFAULT NULL,
  goodslast numeric DEFAULT NULL, valuationbycurrentrate int DEFAULT NULL, INOUT r1 refcursor DEFAULT NULL, INOUT r2 refcursor DEFAULT NULL)
LANGUAGE plpgsql AS $$
#variable_conflict use_column
DECLARE fin int := finalaccount_id; cur int := currency_id; br int := COALESCE(branch_id, 0); usr int := user_id; kind int := COALESCE(exchrate_type, 0);
  val int := COALESCE(valuationbycurrentrate, 0); goods numeric := COALESCE(goodslast, 0);
  dfrom date := CASE WHEN optiondate = 1 THEN datefrom::date END; dto date := dateto::date;
BEGIN
  DROP TABLE IF EXISTS t_final;
  CREATE TEMP TABLE t_final ON COMMIT DROP AS
    WITH g AS (SELECT l.Account_ID AS a, l.Currency_ID AS c, l.Branch_ID AS b, sum(l.Credit - l.Debit) AS bal, sum((l.Credit - l.Debit) * l.Factor) AS mbal
      FROM Viw_AccLines l
      WHERE l.DateEntry::date <= dto AND (dfrom IS NULL OR l.DateEntry::date >= dfrom)
        AND CASE WHEN br <> 0 THEN l.Branch_ID = br ELSE l.Branch_ID IN (SELECT f.Branch_ID FROM F_LoadUser_Branches(usr, 1006) f) END
      GROUP BY 1, 2, 3)
    SELECT g.a AS ID, a.ParentID, t.FinalAccount_ID AS fa, g.c, sum(g.bal) AS bal,
      sum(CASE WHEN g.c = cur THEN g.bal WHEN val = 1 THEN F_Exchange(g.bal, g.c, cur, kind, g.b) ELSE F_Exchange(g.mbal, F_Main_Currency(g.b), cur, kind, g.b) END) AS v
    FROM g JOIN Tb_AccountsChart a ON a.ID = g.a JOIN Viw_AccountsTree t ON t.ID = g.a GROUP BY g.a, a.ParentID, t.FinalAccount_ID, g.c;
  OPEN r1 FOR
    WITH RECURSIVE f AS (SELECT x.ID, x.FinalAccount_ID, COALESCE((SELECT sum(t.v) FROM t_final t WHERE t.fa = x.ID), 0) AS own,
        CASE WHEN x.FinalAccount_ID IS NULL THEN -goods
          WHEN NOT EXISTS (SELECT 1 FROM Tb_AccountsChart y WHERE y.Acc_Kind = 3 AND y.FinalAccount_ID = x.ID) THEN goods ELSE 0 END AS g
        FROM Tb_AccountsChart x WHERE x.Acc_Kind = 3),
      s(top, ID) AS (SELECT ID, ID FROM f UNION ALL SELECT s.top, f.ID FROM s JOIN f ON f.FinalAccount_ID = s.ID),
      r AS (SELECT t.ParentID AS ID, sum(t.v) AS v FROM t_final t WHERE t.fa = fin GROUP BY t.ParentID
        UNION ALL SELECT f.ID, (SELECT sum(y.own + y.g) FROM s JOIN f y ON y.ID = s.ID WHERE s.top = f.ID) FROM f WHERE f.FinalAccount_ID = fin
        UNION ALL SELECT (SELECT Default_Acc_No FROM Tb_AccountsDefault WHERE Default_ID = 17), f.g FROM f WHERE f.ID = fin AND f.g <> 0)
    SELECT r.ID, a.Acc_No, COALESCE(a.Acc_Name, d.D_Acc_Name) AS Acc_Name, COALESCE(a.Acc_Name_Latin, d.D_Acc_Name_Latin) AS Acc_Name_Latin,
      round(sum(r.v), 4) AS Exch_Balance, CASE WHEN sum(r.v) < 0 THEN 1 ELSE 0 END AS Type_Acc
    FROM r LEFT JOIN Tb_AccountsChart a ON a.ID = r.ID LEFT JOIN Tb_AccountsDefault d ON d.Default_ID = 17 AND r.ID = d.Default_Acc_No
    GROUP BY r.ID, a.Acc_No, a.Acc_Name, d.D_Acc_Name, a.Acc_Name_Latin, d.D_Acc_Name_Latin ORDER BY a.Acc_No;
  OPEN r2 FOR SELECT t.ParentID, t.ID, a.Acc_No, a.Acc_Name, c.currency_name, round(t.bal, 4) AS Total_Balance
    FROM t_final t JOIN Tb_AccountsChart a ON a.ID = t.ID JOIN Tb_Currencies c ON c.ID = t.c WHERE t.fa = fin ORDER BY a.Acc_No, t.c;
END$$;

-- The cash accounts (under the roles 1 and 2) of the branch (0: the user's branches with the funds
-- right) per currency: the balance before FromDate when ShowPreBalance is 1, the debits and credits
-- from FromDate up to ToDate, the balance after them and that balance in the adjusting currency at
-- the break-even price; ShowBalancedAcc 0 leaves out the accounts whose balance is nil. The first
-- set totals the second per currency.
CREATE OR REPLACE PROCEDURE dbo.P_Generate_AccFunds(branch_id int DEFAULT NULL, teller_id int DEFAULT NULL, user_branch_id int DEFAULT NULL,
  user_id int DEFAULT NULL, showbalancedacc int DEFAULT NULL, currency_id int DEFAULT NULL, fromdate timestamp DEFAULT NULL, todate timestamp DEFAULT NULL,
  showprebalance int DEFAULT NULL, INOUT r1 refcursor DEFAULT NULL, INOUT r2 refcursor DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_column
DECLARE br int := COALESCE(branch_id, 0); usr int := user_id; adj int := currency_id; ub int := user_branch_id;
  dfrom date := COALESCE(fromdate::date, '-infinity'); dto date := todate::date; pre boolean := showprebalance = 1;
BEGIN
  DROP TABLE IF EXISTS t_funds;
  CREATE TEMP TABLE t_funds ON COMMIT DROP AS
    SELECT l.Currency_ID, a.Acc_No, a.Acc_Serial_No, a.Acc_Name,
      sum(CASE WHEN pre AND l.DateEntry::date < dfrom THEN l.Credit - l.Debit ELSE 0 END) AS PreBalance,
      sum(CASE WHEN l.DateEntry::date >= dfrom THEN l.Debit ELSE 0 END) AS SumDebit, sum(CASE WHEN l.DateEntry::date >= dfrom THEN l.Credit ELSE 0 END) AS SumCredit,
      sum(CASE WHEN pre OR l.DateEntry::date >= dfrom THEN l.Credit - l.Debit ELSE 0 END) AS Balance
    FROM Viw_AccLines l JOIN Tb_AccountsChart a ON a.ID = l.Account_ID
    WHERE l.Account_ID IN (SELECT x.ID FROM F_LoadAccountsDefault('1, 2', 0, 0, usr) x) AND l.DateEntry::date <= dto
      AND CASE WHEN br <> 0 THEN l.Branch_ID = br ELSE l.Branch_ID IN (SELECT f.Branch_ID FROM F_LoadUser_Branches(usr, 1007) f) END
    GROUP BY l.Currency_ID, a.Acc_No, a.Acc_Serial_No, a.Acc_Name;
  DELETE FROM t_funds WHERE COALESCE(showbalancedacc, 0) = 0 AND Balance = 0;
  ALTER TABLE t_funds ADD COLUMN ExchangeBalance numeric;
  UPDATE t_funds SET ExchangeBalance = round(F_Exchange(Balance, Currency_ID, adj, 2, ub), 4);
  OPEN r1 FOR SELECT t.Currency_ID, c.currency_name, sum(t.PreBalance) AS PreBalance, sum(t.SumDebit) AS SumDebit, sum(t.SumCredit) AS SumCredit,
      sum(t.Balance) AS Balance, sum(t.ExchangeBalance) AS ExchangeBalance
    FROM t_funds t JOIN Tb_Currencies c ON c.ID = t.Currency_ID GROUP BY t.Currency_ID, c.currency_name ORDER BY t.Currency_ID;
  OPEN r2 FOR SELECT Currency_ID, Acc_Serial_No, Acc_Name, PreBalance, SumDebit, SumCredit, Balance, ExchangeBalance FROM t_funds ORDER BY Currency_ID, Acc_No;
END$$;

-- The documents of every part of the program are the rows of the views dbo.Viw_Documents_<part>,
-- each reading one or more document tables alone (no joins) with the columns KindEntry (the
-- operation kind or document code), ID, DateEntry, No_move (its number), Branch_ID, Confirm_Status
-- (false while a document made in two stages waits for its confirmation; remittances, the kinds of
-- module 2, while not approved), Notes and R_UID (the general number of a remittance). Non-posting
-- lists the ones without an entry; the year-end rotation waits for the unconfirmed ones and empties
-- their tables in the new year's file.
CREATE OR REPLACE VIEW dbo.Viw_Documents_Closing AS
  SELECT 17 AS KindEntry, Id AS ID, Date AS DateEntry, No AS No_move, BranchId AS Branch_ID, true AS Confirm_Status, Note AS Notes, NULL::text AS R_UID
  FROM Tb_Closing;
CREATE OR REPLACE FUNCTION dbo.F_Documents() RETURNS TABLE (KindEntry int, ID bigint, DateEntry timestamp, No_move text, Branch_ID int,
  Confirm_Status boolean, Notes text, R_UID text) LANGUAGE plpgsql STABLE AS $$
BEGIN
  RETURN QUERY EXECUTE (SELECT string_agg(format('SELECT KindEntry::int, ID::bigint, DateEntry::timestamp, No_move::text, Branch_ID::int, '
      'Confirm_Status::boolean, Notes::text, R_UID::text FROM dbo.%I', c.relname), ' UNION ALL ')
    FROM pg_class c WHERE c.relnamespace = 'dbo'::regnamespace AND c.relkind = 'v' AND c.relname LIKE 'viw\_documents\_%');
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_GenerateNonGenerateEntry(branch_id int DEFAULT NULL, operate_no json DEFAULT NULL, datefrom timestamp DEFAULT NULL,
  dateto timestamp DEFAULT NULL, INOUT r1 refcursor DEFAULT NULL) LANGUAGE plpgsql AS $$
DECLARE br int := COALESCE(branch_id, 0); dfrom date := datefrom::date; dto date := dateto::date;
BEGIN
  OPEN r1 FOR SELECT d.ID, d.KindEntry, d.DateEntry, d.No_move, d.Branch_ID, b.Branch_Name, d.Confirm_Status, d.Notes, d.R_UID
    FROM F_Documents() d JOIN Tb_Branches b ON b.ID = d.Branch_ID
    WHERE d.KindEntry IN (SELECT x.id FROM json_to_recordset(operate_no) x(id int)) AND (br = 0 OR d.Branch_ID = br)
      AND d.DateEntry::date BETWEEN dfrom AND dto
      AND NOT EXISTS (SELECT 1 FROM Tb_AccEntry e WHERE e.KindEntry = d.KindEntry AND e.MoveID = d.ID AND NOT e.Cancel_Status)
    ORDER BY d.DateEntry, d.ID;
END$$;
