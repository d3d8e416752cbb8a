-- What the T-SQL of the program needs from PostgreSQL, and which side provides it.
-- The SQL Server stand-in (stubs/SqlServer) rewrites the inline SQL: ISNULL to COALESCE, N-prefixed
-- literals, bracketed names, TOP n to LIMIT n, CONVERT to CAST, GETDATE to LOCALTIMESTAMP, CROSS APPLY
-- to CROSS JOIN LATERAL, INSERT without INTO, missing statement separators; it calls procedures with
-- named untyped arguments and sets search_path on open. It passes these scripts on unchanged.
-- This schema: schema dbo and the search_path of the database; text + text and + text; boolean = 0/1;
-- COALESCE(boolean, 0/1) and 0/1 stored into boolean columns (the integer to boolean cast made
-- implicit and boolean put in the numeric type category: catalog rows of this database that pg_dump
-- does not carry, so this script is run again on a database restored from a dump); LEN().
CREATE SCHEMA IF NOT EXISTS dbo;
DO $$BEGIN EXECUTE format('ALTER DATABASE %I SET search_path = dbo, public', current_database()); END$$;
SET search_path = dbo, public;
UPDATE pg_cast SET castcontext = 'i' WHERE castsource = 'int4'::regtype AND casttarget = 'bool'::regtype;
UPDATE pg_type SET typcategory = 'N' WHERE oid = 'bool'::regtype;

CREATE OR REPLACE FUNCTION dbo.f_plus(text) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1';
CREATE OR REPLACE FUNCTION dbo.f_bool_eq(boolean, integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1 = ($2 <> 0)';
CREATE OR REPLACE FUNCTION dbo.len(text) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT length(rtrim($1))';
DO $$BEGIN
  CREATE OPERATOR dbo.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);
  CREATE OPERATOR dbo.+ (RIGHTARG = text, FUNCTION = dbo.f_plus);
  CREATE OPERATOR dbo.= (LEFTARG = boolean, RIGHTARG = integer, FUNCTION = dbo.f_bool_eq);
EXCEPTION WHEN duplicate_function THEN NULL;
END$$;
