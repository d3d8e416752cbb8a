-- Branches, currencies and their prices, countries, users and permissions, options, release history.
CREATE TABLE dbo.Tb_Branches (ID serial PRIMARY KEY, Branch_Name text, Branch_Name_Latin text, Is_Active boolean NOT NULL DEFAULT true);
-- Prices give the value of one unit in the main currency of the branch, multiplied or divided by as
-- Currency_Method says (0 multiply, 1 divide); the break-even price is their mean.
CREATE TABLE dbo.Tb_Currencies (ID serial PRIMARY KEY, currency_name text, currency_name_Latin text, currency_symbol_alpha text,
  Currency_Method int NOT NULL DEFAULT 0, Purchase_Price numeric, Sale_Price numeric);
CREATE TABLE dbo.Tb_Branch_Currencies (Branch_ID int REFERENCES Tb_Branches, Currecny_ID int REFERENCES Tb_Currencies,
  Is_Main_Currency boolean NOT NULL DEFAULT false, Currecny_Order int NOT NULL DEFAULT 0, PRIMARY KEY (Branch_ID, Currecny_ID));
CREATE TABLE dbo.Tb_Countries (ID serial PRIMARY KEY, Country_name text, Country_name_Latin text);
CREATE TABLE dbo.Tb_Country_Cities (ID serial PRIMARY KEY, City_Name text, Parent_ID int REFERENCES Tb_Countries);
CREATE TABLE dbo.Tb_UserGroups (ID serial PRIMARY KEY, Group_Name text, Group_Name_Latin text);
-- User_Type 2 is the administrator, who may also update the database.
CREATE TABLE dbo.Tb_Users (ID serial PRIMARY KEY, Login_Name text NOT NULL UNIQUE, Login_Password text, Group_ID int REFERENCES Tb_UserGroups,
  User_Type int, IS_Active boolean NOT NULL DEFAULT true, User_Picture bytea);
CREATE TABLE dbo.Tb_User_Branches (User_ID int REFERENCES Tb_Users, Branch_ID int REFERENCES Tb_Branches,
  IsMain_Branch boolean NOT NULL DEFAULT false, Is_Active boolean NOT NULL DEFAULT true, PRIMARY KEY (User_ID, Branch_ID));
-- Rights of a user or of a group on an object id in a branch; object 0 and branch 0 mean all of them.
CREATE TABLE dbo.Tb_Permissions (User_ID int REFERENCES Tb_Users, Group_ID int REFERENCES Tb_UserGroups, Object_ID int NOT NULL DEFAULT 0,
  Branch_ID int NOT NULL DEFAULT 0, Permission_Read boolean, Permission_Insert boolean, Permission_Edit boolean,
  Permission_Delete boolean, Permission_Cancel boolean, Permission_Print boolean, Permission_Other boolean);
CREATE TABLE dbo.Tb_Options (ID serial PRIMARY KEY, Branch_ID int UNIQUE REFERENCES Tb_Branches, Company_Name text, BackupPath_1 text, BackupPath_2 text);
CREATE TABLE dbo.Tb_Options_Details (Parent_ID int REFERENCES Tb_Options, Option_Number int, Option_Value boolean NOT NULL,
  PRIMARY KEY (Parent_ID, Option_Number));
CREATE TABLE dbo.Tb_ReleaseHistory (V_Build int NOT NULL, V_Date timestamp NOT NULL DEFAULT LOCALTIMESTAMP);
INSERT INTO Tb_ReleaseHistory (V_Build) VALUES (2);

CREATE OR REPLACE VIEW dbo.Viw_Branches AS SELECT ID, Branch_Name FROM Tb_Branches;
CREATE OR REPLACE VIEW dbo.Viw_Branch_Currencies AS
  SELECT bc.Branch_ID, bc.Currecny_ID, c.currency_name, c.currency_symbol_alpha, bc.Currecny_Order, bc.Is_Main_Currency
  FROM Tb_Branch_Currencies bc JOIN Tb_Currencies c ON c.ID = bc.Currecny_ID;

CREATE OR REPLACE FUNCTION dbo.F_Main_Currency(p_branch int) RETURNS int LANGUAGE sql STABLE AS $$
  SELECT COALESCE((SELECT Currecny_ID FROM Tb_Branch_Currencies WHERE Branch_ID = p_branch AND Is_Main_Currency LIMIT 1),
    (SELECT min(ID) FROM Tb_Currencies))
$$;
-- No row when a price is missing: the callers then keep the price 1.
CREATE OR REPLACE FUNCTION dbo.F_Get_Exchange_Rate(p_from int, p_to int, p_kind int, p_date timestamp, p_branch int, p_account int, p_user int)
RETURNS TABLE (Method int, Price float8) LANGUAGE sql STABLE AS $$
  WITH c AS (SELECT ID, Currency_Method AS m, ID = F_Main_Currency(p_branch) AS main,
      CASE p_kind WHEN 0 THEN Purchase_Price WHEN 1 THEN Sale_Price ELSE (Purchase_Price + Sale_Price) / 2 END AS p
    FROM Tb_Currencies)
  SELECT CASE WHEN p_from = p_to THEN 0 WHEN t.main THEN f.m WHEN f.main THEN 1 - t.m ELSE 0 END,
    CASE WHEN p_from = p_to THEN 1 WHEN t.main THEN f.p WHEN f.main THEN t.p
      ELSE (CASE f.m WHEN 1 THEN 1 / f.p ELSE f.p END) / (CASE t.m WHEN 1 THEN 1 / t.p ELSE t.p END) END
  FROM c f, c t WHERE f.ID = p_from AND t.ID = p_to AND (p_from = p_to OR (f.main OR f.p > 0) AND (t.main OR t.p > 0))
$$;
-- Output 0 sale, 1 purchase, 2 rating, 3 last exchange; the price is inverted when p_method is not the method of the pair.
CREATE OR REPLACE FUNCTION dbo.F_GetForeignExchRate(p_cur1 int, p_cur2 int, p_method int, p_kind int, p_output int, p_branch int, p_account int)
RETURNS float8 LANGUAGE sql STABLE AS $$
  SELECT COALESCE((SELECT CASE WHEN r.Method = p_method THEN r.Price ELSE 1 / r.Price END
    FROM F_Get_Exchange_Rate(p_cur1, p_cur2, CASE p_output WHEN 0 THEN 1 WHEN 1 THEN 0 ELSE 2 END, NULL, p_branch, p_account, 0) r), 1)
$$;
-- The rate must lie between the purchase and the sale price when both are known.
CREATE OR REPLACE PROCEDURE dbo.P_Checkup_Exchange_Rate_Limit(fromcurrency int DEFAULT NULL, tocurrency int DEFAULT NULL, rate float8 DEFAULT NULL,
  branchid int DEFAULT NULL, accountid int DEFAULT NULL, userid int DEFAULT NULL, INOUT checkupresult boolean DEFAULT NULL) LANGUAGE sql AS $$
  SELECT p.Price IS NULL OR s.Price IS NULL OR rate BETWEEN least(p.Price, s.Price) AND greatest(p.Price, s.Price)
  FROM (SELECT 1) x LEFT JOIN F_Get_Exchange_Rate(fromcurrency, tocurrency, 0, NULL, branchid, accountid, userid) p ON true
    LEFT JOIN F_Get_Exchange_Rate(fromcurrency, tocurrency, 1, NULL, branchid, accountid, userid) s ON true
$$;

-- One row, the most particular one: a row of the user before a row of the group, an object before
-- object 0, a branch before branch 0. None when the user is inactive or not in the branch.
CREATE OR REPLACE FUNCTION dbo.F_LoadUser_Obj_Permssions(p_user int, p_object int, p_branch int)
RETURNS TABLE (Permission_Read boolean, Permission_Insert boolean, Permission_Edit boolean, Permission_Delete boolean,
  Permission_Cancel boolean, Permission_Print boolean, Permission_Other boolean) LANGUAGE sql STABLE AS $$
  SELECT p.Permission_Read, p.Permission_Insert, p.Permission_Edit, p.Permission_Delete, p.Permission_Cancel, p.Permission_Print, p.Permission_Other
  FROM Tb_Permissions p JOIN Tb_Users u ON p.User_ID = u.ID OR p.Group_ID = u.Group_ID
  WHERE u.ID = p_user AND u.IS_Active AND p.Object_ID IN (p_object, 0) AND p.Branch_ID IN (p_branch, 0)
    AND EXISTS (SELECT 1 FROM Tb_User_Branches b WHERE b.User_ID = p_user AND b.Branch_ID = p_branch AND b.Is_Active)
  ORDER BY p.User_ID IS NOT NULL DESC, p.Object_ID DESC, p.Branch_ID DESC LIMIT 1
$$;
-- Active branches of the user where the user may read the object; object 0 asks for no right.
CREATE OR REPLACE FUNCTION dbo.F_LoadUser_Branches(p_user int, p_object int) RETURNS TABLE (Branch_ID int, Branch_Name text) LANGUAGE sql STABLE AS $$
  SELECT b.ID, b.Branch_Name FROM Tb_Branches b JOIN Tb_User_Branches ub ON ub.Branch_ID = b.ID
  WHERE ub.User_ID = p_user AND ub.Is_Active AND b.Is_Active
    AND (p_object = 0 OR COALESCE((SELECT r.Permission_Read FROM F_LoadUser_Obj_Permssions(p_user, p_object, b.ID) r), false))
  ORDER BY ub.IsMain_Branch DESC, b.ID
$$;

-- Error_No: 0 the name and password match an active user, 1 wrong password, 2 no such active user.
CREATE OR REPLACE PROCEDURE dbo.P_UserLoginDetect(login_name text DEFAULT NULL, login_password text DEFAULT NULL, INOUT user_id int DEFAULT NULL,
  INOUT user_type int DEFAULT NULL, INOUT user_picture bytea DEFAULT NULL, INOUT error_no int DEFAULT NULL) LANGUAGE sql AS $$
  SELECT CASE WHEN ok THEN u.ID END, CASE WHEN ok THEN u.User_Type END, CASE WHEN ok THEN u.User_Picture END,
    CASE WHEN u.ID IS NULL THEN 2 WHEN ok THEN 0 ELSE 1 END
  FROM (SELECT 1) x LEFT JOIN Tb_Users u ON lower(u.Login_Name) = lower(p_userlogindetect.login_name) AND u.IS_Active
    CROSS JOIN LATERAL (SELECT u.Login_Password = p_userlogindetect.login_password AS ok) c
$$;

CREATE OR REPLACE PROCEDURE dbo.P_Tb_Countries_Ins(INOUT id int DEFAULT NULL, country_name text DEFAULT NULL, country_name_latin text DEFAULT NULL,
  numeric_symbole text DEFAULT NULL, alphabit_symbole1 text DEFAULT NULL, alphabit_symbole2 text DEFAULT NULL, is_active text DEFAULT NULL,
  country_code text DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  INSERT INTO Tb_Countries (Country_name, Country_name_Latin) VALUES (country_name, country_name_latin) RETURNING ID, true
$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Currencies_Ins(INOUT id int DEFAULT NULL, currency_name text DEFAULT NULL, currency_name_latin text DEFAULT NULL,
  currency_code_name text DEFAULT NULL, currency_code_name_latin text DEFAULT NULL, currency_part text DEFAULT NULL,
  currency_part_latin text DEFAULT NULL, currency_symbol_alpha text DEFAULT NULL, currency_symbol_numeric text DEFAULT NULL,
  currency_round_value text DEFAULT NULL, is_active text DEFAULT NULL, currency_method int DEFAULT NULL,
  INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  INSERT INTO Tb_Currencies (currency_name, currency_name_Latin, currency_symbol_alpha, Currency_Method)
  VALUES (currency_name, currency_name_latin, currency_symbol_alpha, COALESCE(currency_method, 0)) RETURNING ID, true
$$;
-- Currency rows with Branch_ID 0 belong to the new branch, which also gets its options row.
CREATE OR REPLACE PROCEDURE dbo.P_Tb_branches_Ins(INOUT id int DEFAULT NULL, parent_id text DEFAULT NULL, branch_name text DEFAULT NULL,
  branch_name_latin text DEFAULT NULL, is_active boolean DEFAULT NULL, is_primary_b text DEFAULT NULL, country_id text DEFAULT NULL,
  branch_city text DEFAULT NULL, branch_address text DEFAULT NULL, branch_phone text DEFAULT NULL, branch_fax text DEFAULT NULL,
  branch_manager text DEFAULT NULL, branch_email text DEFAULT NULL, branch_website text DEFAULT NULL, branch_currencies json DEFAULT NULL,
  INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
DECLARE opt int;
BEGIN
  INSERT INTO Tb_Branches (Branch_Name, Branch_Name_Latin, Is_Active) VALUES (branch_name, branch_name_latin, COALESCE(is_active, true))
    RETURNING Tb_Branches.ID INTO id;
  INSERT INTO Tb_Branch_Currencies (Branch_ID, Currecny_ID, Is_Main_Currency, Currecny_Order)
    SELECT COALESCE(NULLIF(x.branch_id, 0), id), x.currecny_id, COALESCE(x.is_main_currency, false), COALESCE(x.currecny_order, 0)
    FROM json_to_recordset(branch_currencies) x(branch_id int, currecny_id int, is_main_currency boolean, currecny_order int);
  INSERT INTO Tb_Options (Branch_ID, Company_Name) VALUES (id, branch_name) RETURNING Tb_Options.ID INTO opt;
  INSERT INTO Tb_Options_Details (Parent_ID, Option_Number, Option_Value) VALUES (opt, 6, true);
  returnsuccess := true;
END$$;
CREATE OR REPLACE PROCEDURE dbo.P_Tb_UserGroups_Ins(INOUT id int DEFAULT NULL, group_name text DEFAULT NULL, group_name_latin text DEFAULT NULL,
  INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE sql AS $$
  INSERT INTO Tb_UserGroups (Group_Name, Group_Name_Latin) VALUES (group_name, group_name_latin) RETURNING ID, true
$$;
-- Branch rows with User_ID 0 belong to the new user; an administrator gets every right on every object in every branch.
CREATE OR REPLACE PROCEDURE dbo.P_Tb_Users_INS(INOUT id int DEFAULT NULL, login_name text DEFAULT NULL, login_password text DEFAULT NULL,
  group_id int DEFAULT NULL, user_type int DEFAULT NULL, is_active boolean DEFAULT NULL, user_picture bytea DEFAULT NULL,
  branchuser json DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
BEGIN
  INSERT INTO Tb_Users (Login_Name, Login_Password, Group_ID, User_Type, IS_Active, User_Picture)
    VALUES (lower(login_name), login_password, group_id, user_type, COALESCE(is_active, true), user_picture) RETURNING Tb_Users.ID INTO id;
  INSERT INTO Tb_User_Branches (User_ID, Branch_ID, IsMain_Branch, Is_Active)
    SELECT COALESCE(NULLIF(x.user_id, 0), id), x.branch_id, COALESCE(x.ismain_branch, false), COALESCE(x.is_active, true)
    FROM json_to_recordset(branchuser) x(user_id int, branch_id int, ismain_branch boolean, is_active boolean);
  IF user_type = 2 THEN
    INSERT INTO Tb_Permissions (User_ID, Permission_Read, Permission_Insert, Permission_Edit, Permission_Delete, Permission_Cancel,
      Permission_Print, Permission_Other) VALUES (id, true, true, true, true, true, true, true);
  END IF;
  returnsuccess := true;
END$$;

CREATE OR REPLACE PROCEDURE dbo.p_UpdateSpecificColumn(id int DEFAULT NULL, tablename text DEFAULT NULL, columnname text DEFAULT NULL,
  valueupdated text DEFAULT NULL, INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
BEGIN
  EXECUTE format('UPDATE %I SET %I = %L WHERE ID = $1', lower(tablename), lower(columnname), valueupdated) USING id;
  returnsuccess := true;
END$$;
-- The server writes the dump (custom format, as pg_restore reads it) into the folder, which its
-- system user must be able to write to.
CREATE OR REPLACE PROCEDURE dbo.P_BackupDB(baselocation text DEFAULT NULL, dbname text DEFAULT NULL, INOUT backuppath text DEFAULT NULL,
  INOUT returnsuccess boolean DEFAULT NULL) LANGUAGE plpgsql AS $$
DECLARE f text;
BEGIN
  backuppath := rtrim(baselocation, '/\') || '/' || lower(dbname) || to_char(LOCALTIMESTAMP, '_YYYYMMDD_HH24MISS') || '.bak';
  f := F_ShellQuote(backuppath);
  EXECUTE format('COPY (SELECT 1 WHERE false) TO PROGRAM %L', format('%s/pg_dump -Fc -h %s -p %s -f %s %s && chmod a+r %s',
    (SELECT setting FROM pg_config WHERE name = 'BINDIR'), split_part(current_setting('unix_socket_directories'), ',', 1),
    current_setting('port'), f, F_ShellQuote(lower(dbname)), f));
  returnsuccess := true;
END$$;
