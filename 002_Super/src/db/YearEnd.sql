-- The year-end rotation (FrmCloseFile, FrmCreateFileMoveNewDb): what holds it back, the currency
-- revaluation, the copy of the company file and the opening of the new year in the copy. The server
-- reaches other databases through dblink and runs pg_dump and pg_restore as its system user, over
-- its own socket (as P_BackupDB does).
CREATE EXTENSION IF NOT EXISTS dblink;

-- Revaluation documents (Cutting_Kind 7): the balances per currency of the foreign cutting accounts
-- (role 13) with their prices and values in the main currency.
CREATE TABLE dbo.Tb_AccValuationCutting (ID serial PRIMARY KEY, Cutting_Kind int NOT NULL, Branch_ID int NOT NULL, Cutting_Date timestamp NOT NULL,
  Currency_ID int, Account_ID int, Cutting_Value numeric, Notes text, User_ID int);
CREATE TABLE dbo.Tb_AccValuationCutting_Det (Cutting_ID int NOT NULL REFERENCES Tb_AccValuationCutting ON DELETE CASCADE, Currency_ID int NOT NULL,
  Debt numeric, Credit numeric, ExchangePrice numeric, B_Debit numeric, B_Credit numeric);
CREATE OR REPLACE VIEW dbo.Viw_Documents_Valuation AS
  SELECT Cutting_Kind AS KindEntry, ID, Cutting_Date AS DateEntry, ID AS No_move, Branch_ID, true AS Confirm_Status, Notes, NULL::text AS R_UID
  FROM Tb_AccValuationCutting;

-- The accounts under the parent account of a role, in the order of their numbers.
CREATE OR REPLACE FUNCTION dbo.F_RoleAccounts(p_role int) RETURNS SETOF int LANGUAGE sql STABLE AS $$
  SELECT a.ID FROM Tb_AccountsChart a JOIN Tb_AccountsDefault d ON a.ParentID = d.Default_Acc_No AND d.Default_Acc_No <> 0
  WHERE d.Default_ID = p_role ORDER BY a.Acc_No
$$;
-- Accounts whose balances are closed at the end of the year: those of the final accounts that go
-- into another one.
CREATE OR REPLACE VIEW dbo.Viw_AccountsIncome AS
  SELECT t.ID FROM Viw_AccountsTree t JOIN Tb_AccountsChart f ON f.ID = t.FinalAccount_ID WHERE f.FinalAccount_ID IS NOT NULL;

-- First the number of unconfirmed documents, then of unapproved remittances, then the balances of
-- the income accounts per currency, which the closing entries close.
CREATE OR REPLACE PROCEDURE dbo.P_Generate_Pass_For_RotateDb(INOUT r1 refcursor DEFAULT NULL, INOUT r2 refcursor DEFAULT NULL,
  INOUT r3 refcursor DEFAULT NULL) LANGUAGE plpgsql AS $$
BEGIN
  OPEN r1 FOR SELECT count(*)::int FROM F_Documents() d LEFT JOIN Tb_Operations_Acc o ON o.Operate_No = d.KindEntry
    WHERE NOT d.Confirm_Status AND o.Operate_Module IS DISTINCT FROM 2;
  OPEN r2 FOR SELECT count(*)::int FROM F_Documents() d JOIN Tb_Operations_Acc o ON o.Operate_No = d.KindEntry
    WHERE NOT d.Confirm_Status AND o.Operate_Module = 2;
  OPEN r3 FOR SELECT b.Currency_ID, c.currency_name, greatest(-b.bal, 0) AS Credit, greatest(b.bal, 0) AS Debit, b.Account_ID, a.Acc_Name
    FROM (SELECT l.Account_ID, l.Currency_ID, sum(l.Debit - l.Credit) AS bal FROM Viw_AccLines l
      WHERE l.Account_ID IN (SELECT ID FROM Viw_AccountsIncome) GROUP BY l.Account_ID, l.Currency_ID HAVING sum(l.Debit - l.Credit) <> 0) b
    JOIN Tb_Currencies c ON c.ID = b.Currency_ID JOIN Tb_AccountsChart a ON a.ID = b.Account_ID ORDER BY c.ID, a.Acc_No;
END$$;
-- The unconfirmed documents per operation kind and branch, then the unapproved remittances per branch.
CREATE OR REPLACE PROCEDURE dbo.P_GenerateConditsVerifiyForNewDB(INOUT r1 refcursor DEFAULT NULL, INOUT r2 refcursor DEFAULT NULL) LANGUAGE plpgsql AS $$
BEGIN
  OPEN r1 FOR SELECT o.Operate_Title, b.Branch_Name, count(*)::int AS Cnt FROM F_Documents() d JOIN Tb_Branches b ON b.ID = d.Branch_ID
      LEFT JOIN Tb_Operations_Acc o ON o.Operate_No = d.KindEntry
    WHERE NOT d.Confirm_Status AND o.Operate_Module IS DISTINCT FROM 2 GROUP BY o.Operate_Title, b.Branch_Name ORDER BY 1, 2;
  OPEN r2 FOR SELECT b.Branch_Name, count(*)::int AS Cnt FROM F_Documents() d JOIN Tb_Branches b ON b.ID = d.Branch_ID
      JOIN Tb_Operations_Acc o ON o.Operate_No = d.KindEntry
    WHERE NOT d.Confirm_Status AND o.Operate_Module = 2 GROUP BY b.Branch_Name ORDER BY 1;
END$$;

-- The balances up to DateTo per currency of the foreign cutting accounts of the branch (or of
-- ContraAccount) with their value in the main currency Currency_ID: at the current break-even price
-- with ValuationByCurrentRate, else at the prices of their lines. Result: the credit values less
-- the debit values, above nil a profit.
CREATE OR REPLACE PROCEDURE dbo.P_Generate_AccValuation(dateto timestamp DEFAULT NULL, branch_id int DEFAULT NULL, currency_id int DEFAULT NULL,
  contraaccount int DEFAULT NULL, user_id int DEFAULT NULL, user_branch_id int DEFAULT NULL, valuationbycurrentrate int DEFAULT NULL,
  INOUT result numeric DEFAULT NULL, INOUT r1 refcursor DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_column
DECLARE br int := branch_id; main int := currency_id; dto date := dateto::date; val int := COALESCE(valuationbycurrentrate, 0);
  accs int[] := CASE WHEN COALESCE(contraaccount, 0) <> 0 THEN ARRAY[contraaccount] ELSE ARRAY(SELECT F_RoleAccounts(13)) END;
BEGIN
  DROP TABLE IF EXISTS t_valuation;
  CREATE TEMP TABLE t_valuation ON COMMIT DROP AS
    SELECT v.Currency_ID, v.bal, CASE WHEN v.Currency_ID = main THEN v.bal WHEN val = 1 THEN round(F_Exchange(v.bal, v.Currency_ID, main, 2, br), 4) ELSE v.book END AS ev
    FROM (SELECT l.Currency_ID, sum(l.Debit - l.Credit) AS bal, sum((l.Debit - l.Credit) * l.Factor) AS book FROM Viw_AccLines l
      WHERE l.Account_ID = ANY(accs) AND l.Branch_ID = br AND l.DateEntry::date <= dto GROUP BY l.Currency_ID HAVING sum(l.Debit - l.Credit) <> 0) v;
  SELECT COALESCE(round(sum(-t.ev), 4), 0) INTO result FROM t_valuation t;
  OPEN r1 FOR SELECT t.Currency_ID, c.currency_name, c.currency_name_Latin, greatest(t.bal, 0) AS B_Debt, greatest(-t.bal, 0) AS B_Credit,
      round(CASE WHEN t.ev = 0 THEN 1 WHEN c.Currency_Method = 1 THEN t.bal / t.ev ELSE t.ev / t.bal END, 6) AS ExchangePrice,
      greatest(t.ev, 0) AS Exch_Debt, greatest(-t.ev, 0) AS Exch_credit
    FROM t_valuation t JOIN Tb_Currencies c ON c.ID = t.Currency_ID ORDER BY t.Currency_ID;
END$$;
-- Stores the revaluation and posts its entry: the balance of each foreign cutting account in each
-- listed currency closed at the listed price, the difference of their values in the main currency
-- to Account_ID.
CREATE OR REPLACE PROCEDURE dbo.p_Tb_AccValuationCutting_Ins(INOUT id int DEFAULT NULL, cutting_kind int DEFAULT NULL, branch_id int DEFAULT NULL,
  cutting_date timestamp DEFAULT NULL, currency_id int DEFAULT NULL, exch_remittkind int DEFAULT NULL, account_id int DEFAULT NULL,
  cutting_value numeric DEFAULT NULL, notes text DEFAULT NULL, user_id int DEFAULT NULL, valuationcutting_det json DEFAULT NULL,
  INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
#variable_conflict use_variable
DECLARE e int;
BEGIN
  INSERT INTO Tb_AccValuationCutting (Cutting_Kind, Branch_ID, Cutting_Date, Currency_ID, Account_ID, Cutting_Value, Notes, User_ID)
    VALUES (cutting_kind, branch_id, cutting_date, currency_id, account_id, cutting_value, notes, user_id) RETURNING Tb_AccValuationCutting.ID INTO id;
  INSERT INTO Tb_AccValuationCutting_Det (Cutting_ID, Currency_ID, Debt, Credit, ExchangePrice, B_Debit, B_Credit)
    SELECT id, x.currency_id, x.debt, x.credit, x.exchangeprice, x.b_debit, x.b_credit
    FROM json_to_recordset(valuationcutting_det) x(currency_id int, debt numeric, credit numeric, exchangeprice numeric, b_debit numeric, b_credit numeric);
  e := F_AccEntry_New(cutting_kind, id, cutting_date, branch_id, user_id, notes);
  INSERT INTO Tb_AccEntry_Det (Entry_ID, Account_ID, Currency_ID, Debit, Credit, ExchangePrice, Notes)
    SELECT e, b.Account_ID, b.Currency_ID, greatest(-b.bal, 0), greatest(b.bal, 0), COALESCE(NULLIF(x.ExchangePrice, 0), 1), notes
    FROM (SELECT l.Account_ID, l.Currency_ID, sum(l.Debit - l.Credit) AS bal FROM Viw_AccLines l
      WHERE l.Account_ID IN (SELECT F_RoleAccounts(13)) AND l.Branch_ID = branch_id AND l.Entry_ID <> e
      GROUP BY l.Account_ID, l.Currency_ID HAVING sum(l.Debit - l.Credit) <> 0) b
    JOIN Tb_AccValuationCutting_Det x ON x.Cutting_ID = id AND x.Currency_ID = b.Currency_ID;
  INSERT INTO Tb_AccEntry_Det (Entry_ID, Account_ID, Currency_ID, Debit, Credit, Notes)
    SELECT e, account_id, currency_id, greatest(-s.v, 0), greatest(s.v, 0), notes
    FROM (SELECT round(sum(d.ExchangeValue), 4) AS v FROM Tb_AccEntry_Det d WHERE d.Entry_ID = e) s WHERE s.v <> 0;
  returnsuccess := true;
END$$;

-- A libpq connection to a database of this server over its socket, and a text quoted for the shell.
CREATE OR REPLACE FUNCTION dbo.F_DbConnection(p_db text) RETURNS text LANGUAGE sql STABLE AS $$
  SELECT format('host=%s port=%s dbname=''%s''', split_part(current_setting('unix_socket_directories'), ',', 1), current_setting('port'),
    replace(replace(p_db, '\', '\\'), '''', '\'''))
$$;
CREATE OR REPLACE FUNCTION dbo.F_ShellQuote(p_text text) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT '''' || replace(p_text, '''', '''\''''') || ''''
$$;
-- A new database named as the last folder of NewFilePath (lower case), made from the backup file
-- BackupFilePath or else from a dump of OldDatabase; pg_dump does not carry the settings of the
-- database and the catalog rows Compatibility.sql changes, so they are set again in it. On failure
-- it is dropped again.
CREATE OR REPLACE PROCEDURE dbo.P_CopyDatabase(olddatabase text DEFAULT NULL, backupfilepath text DEFAULT NULL, newfilepath text DEFAULT NULL,
  INOUT newdatabase text DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
DECLARE tool text := format('%s/%%s -h %s -p %s', (SELECT setting FROM pg_config WHERE name = 'BINDIR'),
    split_part(current_setting('unix_socket_directories'), ',', 1), current_setting('port'));
  restore text := format(tool, 'pg_restore') || ' --exit-on-error -d ';
BEGIN
  newdatabase := lower(regexp_replace(rtrim(newfilepath, '/\'), '^.*[/\\]', ''));
  PERFORM dblink_exec(F_DbConnection('postgres'), format('CREATE DATABASE %I TEMPLATE template0 OWNER %I', newdatabase, current_user));
  BEGIN
    EXECUTE format('COPY (SELECT 1 WHERE false) TO PROGRAM %L', CASE WHEN backupfilepath IS NULL
      THEN format(tool, 'pg_dump') || ' -Fc ' || F_ShellQuote(lower(olddatabase)) || ' | ' || restore || F_ShellQuote(newdatabase)
      ELSE restore || F_ShellQuote(newdatabase) || ' ' || F_ShellQuote(replace(backupfilepath, '\', '/')) END);
    PERFORM dblink_exec(F_DbConnection(newdatabase), format('ALTER DATABASE %I SET search_path = dbo, public; '
      'UPDATE pg_cast SET castcontext = ''i'' WHERE castsource = ''int4''::regtype AND casttarget = ''bool''::regtype; '
      'UPDATE pg_type SET typcategory = ''N'' WHERE oid = ''bool''::regtype', newdatabase));
  EXCEPTION WHEN OTHERS THEN
    PERFORM dblink_exec(F_DbConnection('postgres'), format('DROP DATABASE IF EXISTS %I WITH (FORCE)', newdatabase));
    RAISE;
  END;
  returnsuccess := true;
END$$;

-- Run in the new year's database, a copy of OldDatabaseName: the documents and entries of the old
-- year go, and per branch an opening entry (kind 1, the title as its note, dated DateEnrty) takes
-- the balances of the old database per account and currency at the break-even price; the balances
-- of the income accounts go to the capital account and what leaves a currency unbalanced to the
-- cutting account (by default the first accounts of the roles 26 and 13). The stock of each store
-- of the old database, at its average price in the main currency of the branch, is
-- posted as first-time goods (103) against the capital account, in place of the store documents
-- and of the balances of the store materials accounts (role 17 and AccountStoreMaterials).
CREATE OR REPLACE PROCEDURE dbo.P_NewYearFileDatabase(olddatabasename text DEFAULT NULL, dateenrty timestamp DEFAULT NULL, userid int DEFAULT NULL,
  user_id int DEFAULT NULL, openingentrytitle text DEFAULT NULL, firsttimegoodstitle text DEFAULT NULL, maincurrencyid int DEFAULT NULL,
  accountcapital int DEFAULT NULL, accountcutting int DEFAULT NULL, accountstorematerials int DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL)
LANGUAGE plpgsql AS $$
#variable_conflict use_column
DECLARE usr int := COALESCE(userid, user_id); old text := F_DbConnection(lower(olddatabasename));
  title text := COALESCE(NULLIF(trim(openingentrytitle), ''), (SELECT o.Operate_Title FROM Tb_Operations_Acc o WHERE o.Operate_No = 1));
  capital int := COALESCE(NULLIF(accountcapital, 0), (SELECT F_RoleAccounts(26) LIMIT 1));
  cutting int := COALESCE(NULLIF(accountcutting, 0), (SELECT F_RoleAccounts(13) LIMIT 1));
  goods text := COALESCE(NULLIF(trim(firsttimegoodstitle), ''), (SELECT o.Operate_Title FROM Tb_Operations_Acc o WHERE o.Operate_No = 103));
  t record; e int; g int; ok boolean;
BEGIN
  DROP TABLE IF EXISTS t_opening;
  CREATE TEMP TABLE t_opening ON COMMIT DROP AS SELECT * FROM dblink(old,
    'SELECT e.Branch_ID, d.Account_ID, d.Currency_ID, sum(d.Debit - d.Credit) FROM dbo.Tb_AccEntry_Det d JOIN dbo.Tb_AccEntry e ON e.ID = d.Entry_ID '
    'WHERE NOT e.Cancel_Status GROUP BY 1, 2, 3 HAVING sum(d.Debit - d.Credit) <> 0') AS x(Branch_ID int, Account_ID int, Currency_ID int, bal numeric);
  DROP TABLE IF EXISTS t_goods;
  CREATE TEMP TABLE t_goods (Branch_ID int, Store_ID int, Material_ID int, qty numeric, price numeric) ON COMMIT DROP;
  INSERT INTO t_goods SELECT * FROM dblink(old, 'SELECT s.BranchId, d.InvoiceStoreId, d.InvoiceMaterialId, '
    'sum((d.InvoiceInput - d.InvoiceOutput) * dbo.F_MaterialUnitFactor(d.InvoiceMaterialId, d.InvoiceMaterialUnit)), '
    'dbo.F_GetAveragePriceMaterial(d.InvoiceMaterialId, 1, 0, dbo.F_Main_Currency(s.BranchId), s.BranchId, NULL) '
    'FROM dbo.Tb_Material_Invoice_Det d JOIN dbo.Tb_Store s ON s.Id = d.InvoiceStoreId GROUP BY 1, 2, 3 '
    'HAVING sum((d.InvoiceInput - d.InvoiceOutput) * dbo.F_MaterialUnitFactor(d.InvoiceMaterialId, d.InvoiceMaterialUnit)) > 0')
    AS x(Branch_ID int, Store_ID int, Material_ID int, qty numeric, price numeric);
  DELETE FROM Tb_Material_Invoice;
  FOR t IN SELECT DISTINCT c.oid::regclass AS tb FROM pg_class v JOIN pg_rewrite r ON r.ev_class = v.oid
      JOIN pg_depend dep ON dep.classid = 'pg_rewrite'::regclass AND dep.objid = r.oid AND dep.refclassid = 'pg_class'::regclass
      JOIN pg_class c ON c.oid = dep.refobjid AND c.relkind = 'r'
    WHERE v.relnamespace = 'dbo'::regnamespace AND v.relname LIKE 'viw\_documents\_%' LOOP
    EXECUTE format('DELETE FROM %s', t.tb);
  END LOOP;
  DELETE FROM Tb_AccEntry;
  DELETE FROM Tb_Checks_Info;
  DELETE FROM Tb_Checks_Move;
  FOR t IN SELECT DISTINCT o.Branch_ID FROM t_opening o ORDER BY 1 LOOP
    e := F_AccEntry_New(1, NULL, dateenrty, t.Branch_ID, usr, title);
    INSERT INTO Tb_AccEntry_Det (Entry_ID, Account_ID, Currency_ID, Debit, Credit, ExchangePrice, Notes)
      SELECT e, x.a, x.c, greatest(sum(x.bal), 0), greatest(-sum(x.bal), 0),
        COALESCE((SELECT r.Price FROM F_Get_Exchange_Rate(x.c, F_Main_Currency(t.Branch_ID), 2, NULL, t.Branch_ID, 0, usr) r), 1), title
      FROM (SELECT CASE WHEN o.Account_ID IN (SELECT ID FROM Viw_AccountsIncome)
            OR o.Account_ID IN (SELECT F_RoleAccounts(17)) OR o.Account_ID = accountstorematerials THEN capital ELSE o.Account_ID END AS a,
          o.Currency_ID AS c, o.bal
          FROM t_opening o WHERE o.Branch_ID = t.Branch_ID
        UNION ALL SELECT cutting, o.Currency_ID, -sum(o.bal) FROM t_opening o WHERE o.Branch_ID = t.Branch_ID GROUP BY o.Currency_ID) x
      GROUP BY x.a, x.c HAVING sum(x.bal) <> 0;
  END LOOP;
  FOR t IN SELECT o.Branch_ID, json_agg(json_build_object('invoicestoreid', o.Store_ID, 'invoicematerialid', o.Material_ID, 'invoiceinput', o.qty,
      'invoiceprice', round(o.price, 4), 'invoicetotal', round(o.qty * o.price, 4))) AS lines FROM t_goods o GROUP BY o.Branch_ID ORDER BY 1 LOOP
    CALL P_Tb_Material_Invoice_Ins(g, 103, dateenrty, 0, capital, F_Main_Currency(t.Branch_ID), invoicenote => goods, invoiceuserid => usr,
      invoicebranchid => t.Branch_ID, invoicedetails => t.lines, returnsuccess => ok);
  END LOOP;
  returnsuccess := true;
END$$;
