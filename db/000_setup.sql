-- Oracle's functions (orafce), the owner schema zensatro that the SQL names, the session defaults
-- the Oracle-written SQL expects, and the database logins (users are roles; DBA is a role they hold).
CREATE EXTENSION IF NOT EXISTS orafce;
CREATE SCHEMA zensatro;
-- Unqualified names find zensatro's tables; orafce's Oracle versions (schema oracle) come before
-- PostgreSQL's own, so "date" is Oracle's date with its time of day.
ALTER DATABASE ccm SET search_path = "$user", zensatro, public, oracle, pg_catalog;
-- Oracle's to_date takes a month's name where its format has MM ('01-Jan-2026' for 'dd/mm/yyyy', as a date box
-- formatted dd-MMM-yyyy gives it), which PostgreSQL's refuses: such a value is read with MON in the place of MM.
CREATE FUNCTION public.to_date(value text, format text) RETURNS oracle.date LANGUAGE sql IMMUTABLE AS $$
  SELECT oracle.to_date(value, CASE WHEN value ~ '[A-Za-z]' AND format !~* 'mon' THEN regexp_replace(format, 'mm', 'MON', 'i') ELSE format END)
$$;
-- Dates typed as dd/mm/yyyy, as the screens send them.
ALTER DATABASE ccm SET datestyle = 'ISO, DMY';

DO $$
BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = 'dba') THEN CREATE ROLE dba NOLOGIN; END IF;
  IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = 'ccmadmin') THEN CREATE ROLE ccmadmin LOGIN; END IF;
END $$;
-- The seeded user CCMADMIN, password Ccm12345: Oracle user names are not case-sensitive and, as the screens
-- that check a password take it (lower case), neither are logons; the stand-in logs in with both in lower case.
ALTER ROLE ccmadmin LOGIN PASSWORD 'ccm12345';
GRANT dba TO ccmadmin;

GRANT USAGE ON SCHEMA zensatro TO dba;
ALTER DEFAULT PRIVILEGES IN SCHEMA zensatro GRANT ALL ON TABLES TO dba;
ALTER DEFAULT PRIVILEGES IN SCHEMA zensatro GRANT ALL ON SEQUENCES TO dba;
